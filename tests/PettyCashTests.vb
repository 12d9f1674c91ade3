<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each job of the Petty Cash Entry page, through HTTP against the started site, then the rules they rest on.
Public Class PettyCashTests

    ''' <summary>
    ''' Builds the fields of a new entry. The doctor code goes into both the hidden code field and
    ''' the visible doctor box.
    ''' </summary>
    Private Shared Function Entry(ByVal type As String, ByVal amount As String, ByVal description As String, Optional ByVal doctor As String = "") As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {{"DdlType", type}, {"txtAmount", amount}, {"txtDescription", description}, {"hdnDocode", doctor}, {"txtdoctor", doctor}}
    End Function

    ''' <summary>
    ''' Each Site has its own cookie container, so signing in gives this instance its own session.
    ''' </summary>
    Private Shared Function SignedIn(ByVal userCode As String, Optional ByVal counter As String = "IP1") As Site
        Dim site As New Site
        site.SignIn(userCode, counter)
        Return site
    End Function

    ' Saves a new entry and returns its serial.
    Private Shared Function Save(ByVal site As Site, ByVal fields As Dictionary(Of String, String)) As String
        ' Opens a blank page first, so the post is a new entry and not an edit of a page loaded
        ' earlier. The serial is then read from the hidden hdnslno field of the reply.
        site.Open()
        Assert.Contains("Data saved successfully", site.PostBack("btnadvsav", fields))
        Return site.Shown("hdnslno")
    End Function

    ''' <summary>
    ''' Takes the first row, so it throws when no entry has that serial.
    ''' </summary>
    Private Shared Function Row(ByVal serial As String) As DataRow
        Return Site.Query("SELECT * FROM petty_cash WHERE pcc_slno = @p0", serial).Rows(0)
    End Function

    ''' <summary>
    ''' Links log rows to the entry through its number, as text, and its hospital code.
    ''' </summary>
    Private Shared Function LogRows(ByVal serial As String) As DataRowCollection
        Return Site.Query("SELECT l.* FROM app_log l JOIN petty_cash p ON l.apc_docno = p.pc_no::text AND l.apc_mhcode = p.pcc_mhcode WHERE p.pcc_slno = @p0", serial).Rows
    End Function

    ''' <summary>
    ''' Counts the whole table, so any save between two calls would change the result; the assembly
    ''' runs its tests one at a time.
    ''' </summary>
    Private Shared Function EntryCount() As Long
        Return Site.Query("SELECT COUNT(*) FROM petty_cash").Rows(0)(0)
    End Function

    <Fact>
    Public Sub OpenPageSendsToSignInThenShowsNextNumberAndToday()
        Dim site As New Site
        site.Open()
        Assert.Equal("/Login.aspx", site.Address.AbsolutePath)
        site.SignIn("ADMIN")
        Assert.Equal("/IP/PettyCash.aspx", site.Address.AbsolutePath)
        ' The expected number and date are worked out from the database, for counter IP1, the
        ' default counter of SignIn.
        Dim expected As DataRow = Site.Query("SELECT (COALESCE(MAX(pc_no), 0) + 1)::text, to_char(LOCALTIMESTAMP, 'DD/MM/YYYY') FROM petty_cash WHERE cn_code = 'IP1'").Rows(0)
        Assert.Equal(expected(0), site.Shown("lblpettycashno"))
        Assert.Equal(expected(1), site.Shown("lbldate"))
    End Sub

    <Fact>
    Public Sub SaveStoresReceiptAndPaymentAndAdvancesTheNumber()
        Dim site As Site = SignedIn("ADMIN")
        site.Open()
        ' The number shown before the saves should go to the receipt, and number + 1 to the
        ' payment made on the same counter straight after it.
        Dim number As Integer = CInt(site.Shown("lblpettycashno"))
        Dim receipt As String = Save(site, Entry("0", "125.5", "Ward's tea", "D001"))
        Dim payment As String = Save(site, Entry("1", "40", "Taxi"))
        Assert.StartsWith("MH", receipt)
        Dim r As DataRow = Row(receipt), p As DataRow = Row(payment)
        Assert.Equal(New Object() {number, "R", 125.5D, "D001", "Ward's tea", "ADMIN", "IP1", "MH"},
                     New Object() {r("pc_no"), r("pcc_type"), r("pcn_amount"), r("do_code"), r("pcc_desc"), r("us_code"), r("cn_code"), r("pcc_mhcode")})
        Assert.Equal(New Object() {number + 1, "P", 40D}, New Object() {p("pc_no"), p("pcc_type"), p("pcn_amount")})
    End Sub

    <Fact>
    Public Sub OpeningAnEntryBySerialFillsTheForm()
        Dim site As Site = SignedIn("ADMIN")
        Dim serial As String = Save(site, Entry("1", "40.5", "Taxi", "D003"))
        ' Opening with a serial adds ?pccslno=serial, which loads that entry into the form.
        site.Open(serial)
        Assert.Equal("1", site.Form()("DdlType"))
        ' The saved amount of 40.5 comes back shown as "40.50", and hdnedit reads "E" for an entry
        ' opened for editing.
        Assert.Equal(New String() {"40.50", "Taxi", "Dr. Chen Li", "E", Row(serial)("pc_no").ToString()},
                     New String() {site.Shown("txtAmount"), site.Shown("txtDescription"), site.Shown("txtdoctor"), site.Shown("hdnedit"), site.Shown("lblpettycashno")})
    End Sub

    <Fact>
    Public Sub EditChangesTheEntryAndLogsBeforeAfterAndReason()
        Dim site As Site = SignedIn("ADMIN")
        Dim serial As String = Save(site, Entry("0", "100", "Tea", "D001"))
        site.Open(serial)
        ' Only the amount and the reason change; every other field is posted back as the page
        ' loaded it. The log is expected to keep the before and after text and the reason.
        Assert.Contains("Data Updated Successfully", site.PostBack("btnadvsav", New Dictionary(Of String, String) From {{"txtAmount", "130"}, {"hidReason", "Wrong amount"}}))
        Assert.Equal(130D, CDec(Row(serial)("pcn_amount")))
        Dim log As DataRow = LogRows(serial)(0)
        Assert.Equal(New Object() {"M", "RECEIPT D001 100.00", "RECEIPT D001 130.00", "Wrong amount", "ADMIN"},
                     New Object() {log("apc_action"), log("apc_before"), log("apc_after"), log("apc_reason"), log("us_code")})
    End Sub

    <Fact>
    Public Sub DeleteCancelsTheEntryAndLogsIt()
        Dim site As Site = SignedIn("ADMIN")
        Dim serial As String = Save(site, Entry("1", "20", "Stamps"))
        site.Open(serial)
        ' Setting hdnedit to D makes the same save button cancel the entry.
        Assert.Contains("Data Deleted Successfully", site.PostBack("btnadvsav", New Dictionary(Of String, String) From {{"hdnedit", "D"}, {"hidReason", "Duplicate"}}))
        Assert.Equal("Cancelled", site.Shown("lblCancel"))
        Assert.Equal("C", Row(serial)("pcc_cancel"))
        Dim log As DataRow = LogRows(serial)(0)
        Assert.Equal(New Object() {"C", "Duplicate"}, New Object() {log("apc_action"), log("apc_reason")})
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheForm()
        Dim site As Site = SignedIn("ADMIN")
        site.Open()
        ' The clear button is posted with a filled form, and the type should fall back to "0" with
        ' every text emptied.
        site.PostBack("btnClr", Entry("1", "55", "Stamps", "D002"))
        Assert.Equal(New String() {"0", "", "", "", ""},
                     New String() {site.Form()("DdlType"), site.Shown("txtAmount"), site.Shown("txtDescription"), site.Shown("txtdoctor"), site.Shown("hdnDocode")})
    End Sub

    ''' <summary>
    ''' A blank description and an amount of 0.00 count as missing, just like an empty amount.
    ''' </summary>
    <Theory>
    <InlineData("", "Tea", "Please enter amount.")>
    <InlineData("12", " ", "Please enter description.")>
    <InlineData("0.00", "Tea", "Please enter amount.")>
    Public Sub IncompleteEntryWarnsAndStoresNothing(ByVal amount As String, ByVal description As String, ByVal warning As String)
        Dim site As Site = SignedIn("ADMIN")
        site.Open()
        Dim before As Long = EntryCount()
        Assert.Contains(warning, site.PostBack("btnadvsav", Entry("0", amount, description)))
        Assert.Equal(before, EntryCount())
    End Sub

    <Fact>
    Public Sub SaveWithoutAddRightIsRefused()
        ' The user NOBODY is expected to have no add right in user_rights.
        Dim site As Site = SignedIn("NOBODY")
        site.Open()
        Dim before As Long = EntryCount()
        Assert.Contains("Data cannot be saved", site.PostBack("btnadvsav", Entry("0", "10", "Tea")))
        Assert.Equal(before, EntryCount())
    End Sub

    <Theory>
    <InlineData("E", "Cannot edit. Already cancelled")>
    <InlineData("D", "Cannot Edit. Already Cancelled")>
    Public Sub CancelledEntryCannotBeEditedOrDeleted(ByVal mode As String, ByVal warning As String)
        ' Each mode expects its own exact warning text, and neither may write a log row.
        Dim site As Site = SignedIn("ADMIN")
        Dim serial As String = Save(site, Entry("0", "10", "Tea"))
        Site.Query("UPDATE petty_cash SET pcc_cancel = 'C' WHERE pcc_slno = @p0 RETURNING pcc_slno", serial)
        site.Open(serial)
        Assert.Contains(warning, site.PostBack("btnadvsav", New Dictionary(Of String, String) From {{"hdnedit", mode}}))
        Assert.Equal(0, LogRows(serial).Count)
    End Sub

    <Theory>
    <InlineData("E")>
    <InlineData("D")>
    Public Sub CashCloseRefusesEditAndDelete(ByVal mode As String)
        ' Uses counter IP9 only, so the cash close row it leaves behind does not touch the entries
        ' of tests that use other counters.
        Dim site As Site = SignedIn("ADMIN", "IP9")
        Dim serial As String = Save(site, Entry("0", "10", "Tea"))
        Site.Query("INSERT INTO cash_close VALUES ('IP9', 'ADMIN', CURRENT_DATE) RETURNING cn_code")
        site.Open(serial)
        Assert.Contains("Cash Close is done", site.PostBack("btnadvsav", New Dictionary(Of String, String) From {{"hdnedit", mode}, {"txtAmount", "99"}}))
        ' Both the amount and the cancel mark must still hold what the save wrote.
        Assert.Equal(New Object() {10D, DBNull.Value}, New Object() {Row(serial)("pcn_amount"), Row(serial)("pcc_cancel")})
    End Sub

    <Fact>
    Public Sub DoctorChosenFromTheLookupComesBackWithTheEntry()
        Dim site As Site = SignedIn("ADMIN")
        ' The page method answers in JSON wrapped in "d", with code and name pairs found by a
        ' case-insensitive "contains" search. The code is then pulled out with the pattern D\d+.
        Dim found As String = site.PageMethod("GetDoctors", "{""prefix"":""chen""}")
        Assert.Equal("{""d"":[[""D003"",""Dr. Chen Li""]]}", found)
        Dim serial As String = Save(site, Entry("0", "15", "Lab courier", Regex.Match(found, "D\d+").Value))
        site.Open(serial)
        Assert.Equal("Dr. Chen Li", site.Shown("txtdoctor"))
    End Sub

    <Fact>
    Public Sub SearchFindsAnEntryByNumberAndByDescriptionOnlyWhenSignedIn()
        Dim site As Site = SignedIn("ADMIN", "IP7")
        Dim serial As String = Save(site, Entry("1", "33.3", "Courier to lab 7"))
        Dim number As String = Row(serial)("pc_no").ToString()
        ' A search by number matches the whole number. Each result row starts with the serial,
        ' then the number.
        Assert.Contains("[""" & serial & """,""" & number & """,", site.PageMethod("SearchPettyCash", "{""text"":""" & number & """}"))
        ' A search by description matches part of the text. The amount comes back rounded as
        ' "33.30", and the last column is empty for an entry that is not cancelled.
        Assert.Contains("""Payment"",""33.30"",""Courier to lab 7"",""""]", site.PageMethod("SearchPettyCash", "{""text"":""to lab 7""}"))
        ' A new Site has no session cookie, so the same search should find nothing.
        Assert.Equal("{""d"":[]}", New Site().PageMethod("SearchPettyCash", "{""text"":""to lab 7""}"))
    End Sub

End Class
