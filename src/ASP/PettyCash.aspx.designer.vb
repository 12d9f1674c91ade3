Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Public Class ip_pettycash_aspx
        Inherits Global.IP_PettyCash

        Private Shared __initialized As Boolean

        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/IP/PettyCash.aspx"
            If Not __initialized Then
                Dim dependencies(1) As String
                dependencies(0) = "~/IP/PettyCash.aspx"
                dependencies(1) = "~/IP/PettyCash.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divNormalMessage"">" & vbCrLf & "                Processing.. Please Wait...</div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim ctrl As UpdateProgress = New UpdateProgress()
            divLoadMessage = ctrl
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
            ctrl.ID = "divLoadMessage"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidOpnKey() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidOpnKey = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidOpnKey"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidMode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidMode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidMode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidUscode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidUscode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidUscode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblpettycashno() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            lblpettycashno = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lblpettycashno"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 4%;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        345325"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnslno() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnslno = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnslno"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdncancel() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdncancel = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdncancel"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnpcbefore() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnpcbefore = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnpcbefore"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnedit() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnedit = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnedit"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllbldate() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            lbldate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lbldate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 4%;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        18/11/20104"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidReason() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidReason = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidReason"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnauthcode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnauthcode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnauthcode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblCancel() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            lblCancel = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lblCancel"
            ctrl.Visible = False
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: Red; font-size: 16px;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "0"
            item.Text = "Receipt"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "1"
            item.Text = "Payment"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As ListItemCollection)
            Dim receiptItem As ListItem = __BuildControl__control5()
            __ctrl.Add(receiptItem)
            Dim paymentItem As ListItem = __BuildControl__control6()
            __ctrl.Add(paymentItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlDdlType() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            DdlType = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "DdlType"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText Mandatory")
            ctrl.Width = New Unit(80.0R, UnitType.Percentage)
            ctrl.TabIndex = 1S
            __BuildControl__control4(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtdoctor() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtdoctor = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtdoctor"
            ctrl.Value = ""
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;" & vbCrLf & "                                                                    font-size: 12px; text-align: left;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "2")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnDocode() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnDocode = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDocode"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtAmount() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtAmount = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtAmount"
            ctrl.Value = "0.00"
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "3")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event);")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 78%; font-size: 16px; text-align: right;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDescription() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            txtDescription = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDescription"
            ctrl.Value = ""
            ctrl.MaxLength = 40
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%; font-size: 12px; text-align: left;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autofill", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "4")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidDescription() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hidDescription = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidDescription"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnChanged() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            hdnChanged = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnChanged"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClear() As HtmlButton
            Dim ctrl As HtmlButton = New HtmlButton()
            btnClear = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btnClear"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "C")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "5")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;" & vbCrLf & "                    height: 30px; margin-left: 1%;float:right;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Clear [Alt+C]"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtDelete() As HtmlButton
            Dim ctrl As HtmlButton = New HtmlButton()
            btDelete = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btDelete"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "L")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "9")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; height: 30px; margin-left: 1%; float:right;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Delete [Alt+L]"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnPrint() As HtmlButton
            Dim ctrl As HtmlButton = New HtmlButton()
            btnPrint = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btnPrint"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "p")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "7")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px; height: 30px; margin-left: 1%;float:right;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Print [Alt+P]"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtSave() As HtmlButton
            Dim ctrl As HtmlButton = New HtmlButton()
            btSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btSave"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("tabindex", "5")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;" & vbCrLf & "                    height: 30px; margin-left: 1%;float:right;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Save [Alt+S]"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnadvsav() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            btnadvsav = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btnadvsav"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.Value = "button"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;float:right;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClr() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            btnClr = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "btnClr"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.Value = "button"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;float:right;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtreason() As TextBox
            Dim ctrl As TextBox = New TextBox()
            txtreason = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "txtreason"
            ctrl.CssClass = "Mandatory"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 85%;")
            ctrl.MaxLength = 200
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim hidOpnKeyControl As HtmlInputHidden = __BuildControlhidOpnKey()
            parser.AddParsedSubObject(hidOpnKeyControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim hidModeControl As HtmlInputHidden = __BuildControlhidMode()
            parser.AddParsedSubObject(hidModeControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim hidUscodeControl As HtmlInputHidden = __BuildControlhidUscode()
            parser.AddParsedSubObject(hidUscodeControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""AppBody"">" & vbCrLf & "                <table style=""width: 100%;"">" & vbCrLf & "                <tr align=""center"">" & vbCrLf & "                                                <td style="" color: Red; font-size: 20px;"">" & vbCrLf & "                                                    Petty Cash Entry" & vbCrLf & "                                                        " & vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width:50%; color: Red; font-size: 20px;"">" & vbCrLf & "                                                    "))
            Dim lblpettycashnoControl As HtmlGenericControl = __BuildControllblpettycashno()
            parser.AddParsedSubObject(lblpettycashnoControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Dim hdnslnoControl As HtmlInputHidden = __BuildControlhdnslno()
            parser.AddParsedSubObject(hdnslnoControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Dim hdncancelControl As HtmlInputHidden = __BuildControlhdncancel()
            parser.AddParsedSubObject(hdncancelControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Dim hdnpcbeforeControl As HtmlInputHidden = __BuildControlhdnpcbefore()
            parser.AddParsedSubObject(hdnpcbeforeControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Dim hdneditControl As HtmlInputHidden = __BuildControlhdnedit()
            parser.AddParsedSubObject(hdneditControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td align=""center"">" & vbCrLf & "                                                    Date" & vbCrLf & "                                                    "))
            Dim lbldateControl As HtmlGenericControl = __BuildControllbldate()
            parser.AddParsedSubObject(lbldateControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Dim hidReasonControl As HtmlInputHidden = __BuildControlhidReason()
            parser.AddParsedSubObject(hidReasonControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    "))
            Dim hdnauthcodeControl As HtmlInputHidden = __BuildControlhdnauthcode()
            parser.AddParsedSubObject(hdnauthcodeControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td align=""right"">" & vbCrLf & "                                                    "))
            Dim lblCancelControl As HtmlGenericControl = __BuildControllblCancel()
            parser.AddParsedSubObject(lblCancelControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                </tr>" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td align=""right"">" & vbCrLf & "                            <table style=""width: 50%"">" & vbCrLf & "                                <tr>" & vbCrLf & "                                    <td style=""width: 20%"">" & vbCrLf & "                                        Reason" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 2%"">" & vbCrLf & "                                        :" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 400px"">" & vbCrLf & "                                        "))
            Dim ddlTypeControl As DropDownList = __BuildControlDdlType()
            parser.AddParsedSubObject(ddlTypeControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                                <tr>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        Person/Doc" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        :" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            Dim txtdoctorControl As HtmlInputText = __BuildControltxtdoctor()
            parser.AddParsedSubObject(txtdoctorControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            Dim hdnDocodeControl As HtmlInputHidden = __BuildControlhdnDocode()
            parser.AddParsedSubObject(hdnDocodeControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                                <tr>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        Amount" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        :" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            Dim txtAmountControl As HtmlInputText = __BuildControltxtAmount()
            parser.AddParsedSubObject(txtAmountControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                       " & vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                                <tr>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        Description" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        :" & vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            Dim txtDescriptionControl As HtmlInputText = __BuildControltxtDescription()
            parser.AddParsedSubObject(txtDescriptionControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            Dim hidDescriptionControl As HtmlInputHidden = __BuildControlhidDescription()
            parser.AddParsedSubObject(hidDescriptionControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                        </td>                        " & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "                "))
            Dim hdnChangedControl As HtmlInputHidden = __BuildControlhdnChanged()
            parser.AddParsedSubObject(hdnChangedControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "                <button id=""btnClose"" class=""NewButton"" accesskey=""O"" tabindex=""6"" style=""width: 100px;" & vbCrLf & "                    height: 30px; margin-left: 1%;float:right;"">" & vbCrLf & "                    Close [Alt+O]</button>" & vbCrLf & "                   "))
            Dim btnClearControl As HtmlButton = __BuildControlbtnClear()
            parser.AddParsedSubObject(btnClearControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                "))
            Dim btDeleteControl As HtmlButton = __BuildControlbtDelete()
            parser.AddParsedSubObject(btDeleteControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <button id=""btnSearch"" class=""NewButton"" accesskey=""r"" tabindex=""9"" style=""width: 100px;" & vbCrLf & "                    height: 30px; margin-left: 1%;float:right;"">" & vbCrLf & "                    Search [Alt+R]</button>" & vbCrLf & "                "))
            Dim btnPrintControl As HtmlButton = __BuildControlbtnPrint()
            parser.AddParsedSubObject(btnPrintControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim btSaveControl As HtmlButton = __BuildControlbtSave()
            parser.AddParsedSubObject(btSaveControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                  " & vbCrLf & "                "))
            Dim btnadvsavControl As HtmlInputButton = __BuildControlbtnadvsav()
            parser.AddParsedSubObject(btnadvsavControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim btnClrControl As HtmlInputButton = __BuildControlbtnClr()
            parser.AddParsedSubObject(btnClrControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "            <div class=""AppFormRight"">" & vbCrLf & "                <table style=""width: 95%; border: 1px solid #DADADA; margin-top: 10%;"">" & vbCrLf & "                    <tr>" & vbCrLf & "                        <td>" & vbCrLf & "                            <b>Remarks</b>" & vbCrLf & "                            "))
            Dim txtreasonControl As TextBox = __BuildControltxtreason()
            parser.AddParsedSubObject(txtreasonControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "            </div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As AsyncPostBackTrigger
            Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            trigger.ControlID = "btnadvsav"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As AsyncPostBackTrigger
            Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            trigger.ControlID = "btnClr"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim saveTrigger As AsyncPostBackTrigger = __BuildControl__control8()
            __ctrl.Add(saveTrigger)
            Dim clearTrigger As AsyncPostBackTrigger = __BuildControl__control9()
            __ctrl.Add(clearTrigger)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            UpdatePanel1 = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control3))
            ctrl.ID = "UpdatePanel1"
            __BuildControl__control7(ctrl.Triggers)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As HtmlForm = New HtmlForm()
            form1 = ctrl
            ctrl.ID = "form1"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim scriptManagerControl As ScriptManager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManagerControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim progressControl As UpdateProgress = __BuildControldivLoadMessage()
            parser.AddParsedSubObject(progressControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""divMessage"" class=""divNormalMessage"" style=""display: none"">" & vbCrLf & "    </div>" & vbCrLf & "    "))
            Dim panelControl As UpdatePanel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panelControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As ip_pettycash_aspx)
            InitializeCulture()
            Dim formControl As HtmlForm = __BuildControlform1()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(formControl)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
        End Sub

        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            __w.Write(vbCrLf & "<html>" & vbCrLf & "<head>" & vbCrLf & "<link href=""../css/MasterRenralor.css"" rel=""stylesheet"" type=""text/css"" />" & vbCrLf & "    <script src=""../js/jquery-latest.js"" type=""text/javascript""></script>" & vbCrLf & "    <script src=""../js/MasterRenralor.js"" type=""text/javascript""></script>" & vbCrLf & vbCrLf & "    <script src='../js/jquery-ui.min.js'></script>" & vbCrLf & "    <link href=""../css/jquery-ui.css"" rel=""stylesheet"" />" & vbCrLf & "    <script src=""../js/PettyCash.js?v=4"" type=""text/javascript""></script>" & vbCrLf & "    <script type=""text/javascript"">" & vbCrLf & "        var HoCode = '")
            __w.Write(Session("HoCode"))
            __w.Write("';" & vbCrLf & "    </script>" & vbCrLf & "</head>" & vbCrLf & "<body>" & vbCrLf & "    ")
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -915865820
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
