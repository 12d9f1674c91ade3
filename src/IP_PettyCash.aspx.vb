Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.SqlDataLayer
Imports Cylaza.Mediware.CAS.Core
Imports System.Text
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Web.Script.Services
Imports System.Web.HttpContext
Imports System.Reflection.MethodBase
Imports System.Web.HttpServerUtility
Imports System.Web.UI.Page
Imports System.IO
Imports System.Data.SqlClient
Imports System.Globalization

Partial Public Class IP_PettyCash
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared helper used on this page to write exceptions to the log file, parse dates from the
    ''' form's labels and register client scripts.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Business-layer instance used for the server date, the next petty cash number, loading an
    ''' entry, checking day close and all three kinds of save.
    ''' </summary>
    Dim IPPettyCashBLL As New IPPettyCashBLL
    Dim _SettingsBLL As New SettingsBLL
    Dim _HospSettingDto As New HospitalSettingsDto
    ''' <summary>
    ''' Only set on the first load, and page fields are rebuilt on every request, so postback
    ''' handlers read Session("IpCounter") directly instead of this field.
    ''' </summary>
    Dim countercode As String = ""
    ''' <summary>
    ''' Number of decimal places for amounts, taken from the hospital record. It is set again in
    ''' Page_Load on every request, postbacks included, because fields do not survive between
    ''' requests. LoadPettyCash and the audit strings pass it to FormatNumber.
    ''' </summary>
    Dim decimalCount As Decimal

    ''' <summary>
    ''' On every request it reads the hospital's decimal setting and then applies the user's rights.
    ''' On the first GET it also sets up a new entry, or loads an existing one when the query string
    ''' carries pccslno.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim hospitalDto As New HospitalDto
            Dim hospitalBo As New HospitalBLL
            Dim hospitalBoCriteria As New Criteria

            ' Takes the first hospital row returned for an empty criteria. If no row comes back,
            ' the indexing throws and the catch only logs it, so the rest of the load is skipped.
            hospitalDto = hospitalBo.Retrieve(hospitalBoCriteria)(0)
            decimalCount = Convert.ToDecimal(hospitalDto.HospitalDecimal)
            If Not IsPostBack Then
                _HospSettingDto = _SettingsBLL.GetHospitalSettings()

                Dim localGenFun As New GenFunction

                localGenFun.CheckSession()
                Dim d As DateTime
                Dim dd As String
                ' Formatting the business-layer date as "dd/MM/yyyy" and parsing it back drops the
                ' time of day. If the parse fails, d stays DateTime.MinValue.
                dd = IPPettyCashBLL.GetDate.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                DateTime.TryParseExact(dd, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture, DateTimeStyles.AdjustToUniversal, d)
                lbldate.InnerText = d.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                ' Requires Session("IpCounter") to be set. If it is Nothing, ToString throws and
                ' the remaining first-load setup is skipped and logged.
                countercode = Session("IpCounter").ToString
                lblpettycashno.InnerText = IPPettyCashBLL.GetPettyCashNo(countercode)
                ' hdnedit holds the mode that btnadvsav_ServerClick branches on: "S" adds a new
                ' entry, "E" edits a loaded one and "D" cancels it. LoadPettyCash and the save
                ' functions rewrite it.
                hdnedit.Value = "S"
                btnPrint.Disabled = True
                btDelete.Disabled = True
                ' An absent parameter gives Nothing, and in VB Nothing <> "" is False, so both a
                ' missing and an empty pccslno keep the page in new-entry mode.
                If Request("pccslno") <> "" Then
                    lblpettycashno.InnerText = Request("pccslno")
                    ' LoadPettyCash switches the mode to "E" and replaces the number with the
                    ' stored PC_NO, so the label set on the line before is overwritten whenever a
                    ' row is found.
                    LoadPettyCash(Request("pccslno").ToString)
                    btnPrint.Disabled = False
                    btDelete.Disabled = False
                    btnClear.Disabled = True
                End If

                DdlType.Focus()
            End If

            ' Runs after LoadPettyCash, so on a first load with pccslno the hidden serial is
            ' already filled and the edit/delete rights are applied.
            EditDelRights()
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub


    ''' <summary>
    ''' The same button serves add, edit and cancel. It checks the right that matches the current
    ''' mode, validates the inputs and then dispatches on hdnedit.
    ''' </summary>
    Protected Sub btnadvsav_ServerClick(sender As Object, e As System.EventArgs) Handles btnadvsav.ServerClick
        Dim opval As String
        Try
            opval = ""
            Dim d As DateTime

            Dim objuserdal As New UserProfileDAL
            Dim ObjUserRightsDto As UserRightsDto = objuserdal.GetUserRightsByUniqueid(Session("UserCode"), "IP", "IPPETTYCASH", Session("HoCode"))
            ' Example: in mode "E" a user whose Edit right is False gets the error and nothing is
            ' written. A mode outside S, E and D passes this check and matches no branch below.
            If (hdnedit.Value = "S" AndAlso ObjUserRightsDto.Add <> True) OrElse
               (hdnedit.Value = "E" AndAlso ObjUserRightsDto.Edit <> True) OrElse
               (hdnedit.Value = "D" AndAlso ObjUserRightsDto.Delete <> True) Then
                RunScript("ShowError('Error','Data cannot be saved')")
                Exit Sub
            End If

            ' Emptying the doctor text also drops the hidden doctor code, so a code left over from
            ' an earlier pick is not saved with the entry.
            If txtdoctor.Value = "" Then
                hdnDocode.Value = ""
            End If
            If txtAmount.Value = "" Then
                _genFun.RunScript(Me, "ShowError('Warning','Please enter amount.');", False)
                txtAmount.Focus()
                Exit Sub
            End If
            If txtDescription.Value.Trim = "" Then
                _genFun.RunScript(Me, "ShowError('Warning','Please enter description.');", False)
                txtDescription.Focus()
                Exit Sub
            End If
            ' The amount is rounded to two places before the zero check, so "0.004" counts as zero
            ' and is rejected. Non-numeric text makes Convert throw, and that is only logged.
            If txtAmount.Value <> "" AndAlso Math.Round(Convert.ToDecimal(txtAmount.Value), 2) = 0 Then
                _genFun.RunScript(Me, "ShowError('Warning','Please enter amount.');", False)
                txtAmount.Focus()
                Exit Sub
            End If

            ' After a successful add, the form is cleared and the date and next number are fetched
            ' again, so the page is ready for the next entry.
            If hdnedit.Value = "S" Then
                If SavePettyCash() Then
                    Clear()
                    btnPrint.Disabled = False
                    DateTime.TryParseExact(IPPettyCashBLL.GetDate.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture, DateTimeStyles.AdjustToUniversal, d)
                    lbldate.InnerText = d.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                    lblpettycashno.InnerText = IPPettyCashBLL.GetPettyCashNo(Session("IpCounter").ToString)
                    RunScript(" $('#divconfirmation').text('Data saved successfully. Do you want to print?'); ShowPrintDialog();")
                Else
                    RunScript("ShowError('Error','Data cannot be saved')")
                End If
            ElseIf hdnedit.Value = "E" Then

                ' hdncancel holds the cancel flag that LoadPettyCash copied from the stored row,
                ' and "C" blocks any change.
                If hdncancel.Value = "C" Then
                    RunScript("ShowError('Warning','Cannot edit. Already cancelled')")
                Else
                    Dim edDt As DateTime
                    _genFun.ConvertToDate(lbldate.InnerText, edDt, "dd/MM/yyyy")
                    ' Passes the entry serial, the counter, the entry's original user (hidUscode,
                    ' set by LoadPettyCash) and the entry date. A positive count means cash close
                    ' is already done for that entry. The result must be numeric, or
                    ' Convert.ToInt32 throws.
                    opval = IPPettyCashBLL.GetOPdayclose(hdnslno.Value, Session("IpCounter"), hidUscode.Value, edDt)
                    If Convert.ToInt32(opval) > 0 Then
                        RunScript("ShowError('Warning','Cannot Edit. Cash Close is done. ')")
                    Else
                        If UpdatePettyCash() Then
                            Clear()
                            btnPrint.Disabled = False
                            btDelete.Disabled = True
                            DateTime.TryParseExact(IPPettyCashBLL.GetDate.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture, DateTimeStyles.AdjustToUniversal, d)
                            lbldate.InnerText = d.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                            lblpettycashno.InnerText = IPPettyCashBLL.GetPettyCashNo(Session("IpCounter").ToString)
                            RunScript("ShowError('Info','Data Updated Successfully.')")
                        Else
                            RunScript("ShowError('Error','Data cannot be saved')")
                        End If
                    End If
                End If

            ElseIf hdnedit.Value = "D" Then
                If hdncancel.Value = "C" Then
                    RunScript("ShowError('Warning','Cannot Edit. Already Cancelled ')")

                Else
                    Dim edDt1 As DateTime
                    _genFun.ConvertToDate(lbldate.InnerText, edDt1, "dd/MM/yyyy")
                    opval = IPPettyCashBLL.GetOPdayclose(hdnslno.Value, Session("IpCounter"), hidUscode.Value, edDt1)
                    If Convert.ToInt32(opval) > 0 Then
                        RunScript("ShowError('Warning','Cannot Edit. Cash Close is done. ')")
                    Else
                        ' A cancel keeps the row but flags it "C". Reloading it shows the
                        ' Cancelled label and locks the inputs and the Save button.
                        If DeletePettyCash() Then
                            LoadPettyCash(hdnslno.Value)
                            RunScript("ShowError('Info','Data Deleted Successfully.')")

                        Else
                            RunScript("ShowError('Error','Data cannot be saved')")

                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Resets only the visible inputs and the doctor/description hidden values. Mode, serial and
    ''' cancel flag stay as they were.
    ''' </summary>
    Protected Sub btnClr_ServerClick(sender As Object, e As System.EventArgs) Handles btnClr.ServerClick
        Clear()
    End Sub

    ''' <summary>
    ''' Builds a financial-year label from the business-layer date and the configured start month.
    ''' With start month 1 it is the four-digit year. With start month 4, a date in month 6 of year
    ''' 24 gives "2425" and a date in month 2 gives "2324". If it throws, the function returns
    ''' Nothing.
    ''' </summary>
    Private Function GetFinYear() As String
        Try

            Dim ObjBudgetBLL As New OPAdvanceBLL
            Dim ObjpettycashBLL As New OPPettyCashBLL
            Dim strfinyear As String = ""
            Dim dtcurrentsystemdate As Date = ObjpettycashBLL.GetDate()
            Dim intmonth As Integer = ObjBudgetBLL.GetHON_FMONTH()
            If intmonth = 1 Then
                strfinyear = dtcurrentsystemdate.Year
            Else
                If dtcurrentsystemdate.Month >= intmonth Then
                    strfinyear = dtcurrentsystemdate.ToString("yy") + (Convert.ToInt64(dtcurrentsystemdate.ToString("yy")) + 1).ToString
                Else
                    strfinyear = (Convert.ToInt64(dtcurrentsystemdate.ToString("yy")) - 1).ToString + dtcurrentsystemdate.ToString("yy")
                End If
            End If
            Return strfinyear
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Function
    Private Sub RunScript(ByVal Script As String)
        ' RegisterClientScriptBlock ignores a second block that has the same type and key. The
        ' timestamp plus Rnd makes each key distinct, so several messages in one request all
        ' register.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    ''' <summary>
    ''' Fills the form from the first row that matches the serial and puts the page into edit mode.
    ''' It records the serial and the cancel flag in hidden fields, locks the inputs for cancelled
    ''' entries, and saves a before-snapshot for the audit log. An empty result leaves the form
    ''' unchanged.
    ''' </summary>
    Private Sub LoadPettyCash(ByVal pccslno As String)
        Try
            Dim dtPettyCashDetails As New DataTable
            dtPettyCashDetails = IPPettyCashBLL.PettyCashDetails(pccslno)
            If dtPettyCashDetails.Rows.Count > 0 Then
                DdlType.SelectedValue = dtPettyCashDetails.Rows(0)("PCC_TYPE").ToString
                lblpettycashno.InnerText = dtPettyCashDetails.Rows(0)("PC_NO").ToString
                lbldate.InnerText = dtPettyCashDetails.Rows(0)("PCD_DATE").ToString
                hdnDocode.Value = dtPettyCashDetails.Rows(0)("DO_CODE").ToString
                hidUscode.Value = dtPettyCashDetails.Rows(0)("Us_CODE").ToString
                txtdoctor.Value = dtPettyCashDetails.Rows(0)("DOC_NAME").ToString
                txtDescription.Value = dtPettyCashDetails.Rows(0)("PCC_DESC").ToString
                ' A stored "0.000" becomes 0 before formatting, and any other value is formatted
                ' as stored. Both get decimalCount decimal places.
                txtAmount.Value = FormatNumber(IIf(dtPettyCashDetails.Rows(0)("PCN_AMOUNT").ToString <> "0.000", dtPettyCashDetails.Rows(0)("PCN_AMOUNT").ToString, 0), Convert.ToInt32(decimalCount))
                hdnedit.Value = "E"
                hdnslno.Value = pccslno
                hdncancel.Value = dtPettyCashDetails.Rows(0)("PCC_CANCEL").ToString
                If hdncancel.Value = "C" Then
                    lblCancel.InnerText = "Cancelled"
                    lblCancel.Visible = True
                    txtAmount.Disabled = True
                    txtdoctor.Disabled = True
                    txtDescription.Disabled = True
                    lbldate.Disabled = True
                    DdlType.Enabled = False
                    btSave.Disabled = True
                Else
                    lblCancel.Visible = False
                    txtAmount.Disabled = False
                    txtdoctor.Disabled = False
                    txtDescription.Disabled = False
                    lbldate.Disabled = False
                    DdlType.Enabled = True
                    btSave.Disabled = False
                End If
                ' Snapshot of the type text in upper case, the doctor code and the formatted
                ' amount, separated by spaces. UpdatePettyCash and DeletePettyCash build the
                ' after-value in the same shape, so the audit log compares like with like.
                hdnpcbefore.Value = DdlType.SelectedItem.Text.ToUpper & " " & Me.hdnDocode.Value & " " & FormatNumber(txtAmount.Value, Convert.ToInt32(decimalCount))
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Selecting value 0 puts the type back to the one that the save functions map to "R". Any
    ''' exception is logged and not shown.
    ''' </summary>
    Private Sub Clear()
        Try
            DdlType.SelectedValue = 0
            txtdoctor.Value = ""
            txtAmount.Value = ""
            txtDescription.Value = ""
            hdnDocode.Value = ""
            hidDescription.Value = ""
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Fills a new entry from the form and session, generates its serial and asks the business
    ''' layer to save it in mode "S". It returns False on a bad date, and the default False after a
    ''' logged exception.
    ''' </summary>
    Private Function SavePettyCash() As Boolean
        Try
            Dim _OPPettyCashDto As New OPPettyCashDto
            Dim objApplogDto As New ApplogDto

            ' Dropdown value 0 is stored as type "R", and every other value is stored as "P".
            If DdlType.SelectedValue = 0 Then
                _OPPettyCashDto.PCC_TYPE = "R"
            Else
                _OPPettyCashDto.PCC_TYPE = "P"
            End If
            _OPPettyCashDto.DoCode = Me.hdnDocode.Value
            _OPPettyCashDto.PCN_AMOUNT = Me.txtAmount.Value
            _OPPettyCashDto.PCC_DESC = Me.txtDescription.Value
            ' The serial comes from the server clock's year, not from the business-layer date
            ' shown on the page.
            Dim sNo As String = IPPettyCashBLL.GetSlNo(DateTime.Now.Year, Session("HoCode").ToString)
            ' The first two characters are replaced by the hospital code. Example: "25000123" with
            ' HoCode "AB" becomes "AB000123".
            sNo = sNo.Remove(0, 2)
            sNo = sNo.Insert(0, Session("HoCode").ToString)
            ' The new serial stays in hdnslno after the save, so later requests see a serial and
            ' EditDelRights uses its edit/delete branch.
            hdnslno.Value = sNo
            _OPPettyCashDto.PCC_SLNO = sNo

            ' New entries get the literal text "NULL" as their cancel flag. Only "C" marks an
            ' entry as cancelled.
            _OPPettyCashDto.PCC_CANCEL = "NULL"
            _OPPettyCashDto.PC_NO = lblpettycashno.InnerText

            Dim dt As DateTime
            ' The date label must parse as dd/MM/yyyy. If it does not, the label is emptied, the
            ' warning shown and False returned, and the caller then also shows its generic error.
            If _genFun.ConvertToDate(lbldate.InnerText, dt, "dd/MM/yyyy") = True Then
                _OPPettyCashDto.PCD_DATE = dt
            Else
                RunScript("ShowError('Warning','Enter Valid Date in DD/MM/YYYY Format');")
                lbldate.InnerText = ""
                Me.txtreason.Focus()
                Return False
            End If

            _OPPettyCashDto.US_CODE = Session("UserCode").ToString
            _OPPettyCashDto.CN_CODE = Session("IpCounter").ToString
            _OPPettyCashDto.PCC_MHCODE = Session("HoCode").ToString
            hdnedit.Value = "S"
            Return IPPettyCashBLL.SavePettyCash(_OPPettyCashDto, objApplogDto, hdnedit.Value)


        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Function


    ''' <summary>
    ''' Rewrites the loaded entry, which is found by the serial in hdnslno. It also builds an audit
    ''' record with action "M" that pairs the snapshot taken at load time with the new values.
    ''' </summary>
    Private Function UpdatePettyCash() As Boolean
        Try
            Dim _OPPettyCashDto As New OPPettyCashDto
            Dim objApplogDto As New ApplogDto

            If DdlType.SelectedValue = 0 Then
                _OPPettyCashDto.PCC_TYPE = "R"
            Else
                _OPPettyCashDto.PCC_TYPE = "P"
            End If
            _OPPettyCashDto.DoCode = Me.hdnDocode.Value
            _OPPettyCashDto.PCN_AMOUNT = Me.txtAmount.Value
            _OPPettyCashDto.PCC_DESC = Me.txtDescription.Value
            _OPPettyCashDto.CN_CODE = Session("IpCounter").ToString
            _OPPettyCashDto.PCC_SLNO = hdnslno.Value
            Dim dt As DateTime
            If _genFun.ConvertToDate(lbldate.InnerText, dt, "dd/MM/yyyy") = True Then
                ' The parsed date is joined as text with the current time of day, so the stored
                ' value carries the edit time.
                _OPPettyCashDto.PCD_DATE = dt & " " & TimeOfDay.ToString("h:mm:ss tt")
            Else
                RunScript("ShowError('Warning','Enter Valid Date in DD/MM/YYYY Format');")
                lblpettycashno.InnerText = ""
                Me.txtreason.Focus()
                Return False
            End If
            _OPPettyCashDto.US_CODE = Session("UserCode").ToString
            _OPPettyCashDto.PCC_MHCODE = Session("HoCode").ToString
            objApplogDto.APC_MODULE = "IP"
            objApplogDto.APC_DOCNO = lblpettycashno.InnerText
            ' The audit document date is parsed from the label plus the time in 12-hour "hh" form.
            ' The pattern passed must keep matching that text, or the parse fails.
            _genFun.ConvertToDate(lbldate.InnerText & " " & TimeOfDay.ToString("hh:mm:ss tt"), objApplogDto.APD_DOCDATE, "dd/MM/yyyy hh:mm:ss tt")
            objApplogDto.APC_TYPE = "PETTY CASH"
            objApplogDto.APC_BEFORE = Me.hdnpcbefore.Value
            objApplogDto.APC_ACTION = "M"
            objApplogDto.APC_AFTER = DdlType.SelectedItem.Text.ToUpper & " " & Me.hdnDocode.Value & " " & FormatNumber(txtAmount.Value, Convert.ToInt32(decimalCount))
            objApplogDto.PT_NO = lblpettycashno.InnerText.Trim
            objApplogDto.US_CODE = Session("UserCode").ToString
            objApplogDto.CREATED_US_CODE = Session("UserCode").ToString
            objApplogDto.apc_mhcode = Session("HoCode").ToString
            ' The reason comes from a hidden field that the client fills in before posting.
            objApplogDto.APC_REASON = hidReason.Value
            hdnedit.Value = "E"
            Return IPPettyCashBLL.SavePettyCash(_OPPettyCashDto, objApplogDto, hdnedit.Value)


        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Function
    ''' <summary>
    ''' Cancels the loaded entry. Only the serial and cancel flag "C" are sent on the entry, and an
    ''' audit record with action "C" is built. It returns False on a bad date or after a logged
    ''' exception.
    ''' </summary>
    Private Function DeletePettyCash() As Boolean
        Try
            Dim _OPPettyCashDto As New OPPettyCashDto
            Dim objApplogDto As New ApplogDto
            _OPPettyCashDto.PCC_CANCEL = "C"
            _OPPettyCashDto.PCC_SLNO = Me.hdnslno.Value
            objApplogDto.APC_MODULE = "IP"
            objApplogDto.APC_DOCNO = lblpettycashno.InnerText

            Dim dt As DateTime
            If _genFun.ConvertToDate(lbldate.InnerText, dt, "dd/MM/yyyy") = True Then
                ' The date is only used for the audit record here. The entry itself is identified
                ' by its serial alone.
                objApplogDto.APD_DOCDATE = dt & " " & TimeOfDay.ToString("h:mm:ss tt")
            Else
                RunScript("ShowError('Warning','Enter Valid Date in DD/MM/YYYY Format');")
                lblpettycashno.InnerText = ""
                Me.txtreason.Focus()
                Return False
            End If
            objApplogDto.APC_TYPE = "PETTY CASH"
            objApplogDto.APC_BEFORE = Me.hdnpcbefore.Value
            objApplogDto.APC_ACTION = "C"
            objApplogDto.APC_AFTER = DdlType.SelectedItem.Text.ToUpper & " " & Me.hdnDocode.Value & " " & FormatNumber(txtAmount.Value, Convert.ToInt32(decimalCount))
            objApplogDto.PT_NO = lblpettycashno.InnerText.Trim
            objApplogDto.US_CODE = Session("UserCode").ToString
            objApplogDto.CREATED_US_CODE = Session("UserCode").ToString
            objApplogDto.apc_mhcode = Session("HoCode").ToString
            objApplogDto.APC_REASON = hidReason.Value
            hdnedit.Value = "D"
            Return IPPettyCashBLL.SavePettyCash(_OPPettyCashDto, objApplogDto, hdnedit.Value)


        Catch ex As Exception
            _genFun.AddToLogFile("Method : " + System.Reflection.MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Shows or hides buttons from the user's rights for this screen. When a serial is present,
    ''' Save follows Edit and Delete follows Delete. Otherwise Save follows Add and Delete keeps its
    ''' visibility.
    ''' </summary>
    Private Sub EditDelRights()
        Dim objMenu As New MenuBLL
        Dim dtMenuList As New DataTable
        Dim strMenuList As New StringBuilder
        Dim ObjUserRightsDto As New UserRightsDto
        Dim objuserdal As New UserProfileDAL
        ObjUserRightsDto = objuserdal.GetUserRightsByUniqueid(Session("UserCode"), "IP", "IPPETTYCASH", Session("HoCode"))
        If hdnslno.Value <> "" Then
            If ObjUserRightsDto.Edit = True Then
                btSave.Visible = True
            Else
                btSave.Visible = False
            End If
            If ObjUserRightsDto.Delete = True Then
                btDelete.Visible = True
            Else
                btDelete.Visible = False
            End If
        Else
            If ObjUserRightsDto.Add = True Then
                btSave.Visible = True
            Else
                btSave.Visible = False
            End If
        End If
    End Sub

    ' Person/Doc lookup: code and name of the doctors whose name holds the typed text.
    <WebMethod()>
    Public Shared Function GetDoctors(ByVal prefix As String) As String()()
        ' Callable from client script without a session. Each returned row is one doctor as an
        ' array of text values.
        Return ToRows(New IPPettyCashBLL().GetDoctors(prefix))
    End Function

    ' Search: the signed-in hospital's entries whose number or description matches, newest first.
    <WebMethod(EnableSession:=True)>
    Public Shared Function SearchPettyCash(ByVal text As String) As String()()
        ' Without a signed-in user the search returns an empty array instead of failing. HoCode is
        ' expected to be in the session whenever UserCode is.
        If HttpContext.Current.Session("UserCode") Is Nothing Then Return New String()() {}
        Return ToRows(New IPPettyCashBLL().SearchPettyCash(HttpContext.Current.Session("HoCode").ToString, text))
    End Function

    Private Shared Function ToRows(ByVal dt As DataTable) As String()()
        ' Turns each row into a string array in column order. DBNull values become empty strings
        ' through ToString.
        Return (From row As DataRow In dt.Rows Select row.ItemArray.Select(Function(value) value.ToString).ToArray).ToArray
    End Function
End Class
