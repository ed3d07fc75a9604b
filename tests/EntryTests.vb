''' <summary>Save, its checks, New, Preceding Data, the Content Log and the single-use page.</summary>
Public Class EntryTests
    ''' <summary>
    ''' Runs before every test, so each test starts with no saved entries.
    ''' </summary>
    Public Sub New()
        Db.Reset()
    End Sub

    ''' <summary>Opens the in-patient page and saves it with the chief complaint and the given fields.</summary>
    Private Function Save(ByVal browser As Browser, ByVal complaint As String, ByVal ParamArray fields() As String) As String
        ' Browser.Save places the section flags first and these pairs after them. Since later
        ' pairs overwrite earlier names in the posted form, a caller can override a flag.
        Return browser.Save({"20001", complaint}.Concat(fields).ToArray())
    End Function

    Private Function Saved(ByVal node As String) As String()
        ' Returns one value per saved entry in ICN_SLNO order, which the tests treat as the order
        ' of saving.
        Return Db.Query("SELECT ICC_DATA FROM EMR_ICC WHERE EDN_SLNO = " & node & " ORDER BY ICN_SLNO").AsEnumerable().Select(Function(r) r(0).ToString()).ToArray()
    End Function

    <Fact>
    Public Sub SaveStoresEachControlInTheFormThePageWrites()
        Dim browser As New Browser()
        browser.Open(Browser.InPatient)
        ' Companion fields post beside their node: TextAreaFor_ and TextBoxFor_ inputs, the
        ' chkForTextBox_ box, and the ALCOHOL radio group choosing 20034.
        Save(browser, "Back pain", "20003", "sharp", "TextAreaFor_20003", "dull", "20004", "Left", "20005", "Walking", "TextAreaFor_20005", "at night",
             "TextBoxFor_20006", "3", "20006", "Days", "20032", "on", "chkForTextBox_20036", "on", "20036", "Penicillin", "ALCOHOL", "20034", "20045", "Soft")
        Assert.Contains("Data Saved", browser.Messages())
        Dim values As Dictionary(Of String, String) = Db.Query("SELECT EDN_SLNO, ICC_DATA FROM EMR_ICC").AsEnumerable().ToDictionary(Function(r) r(0).ToString(), Function(r) r(1).ToString())
        Assert.Equal("Back pain", values("20001"))
        ' Composite values are joined differently per node. 20003 stores value then text area with
        ' '>', 20005 stores text area then value with '|', and 20006 stores box then unit.
        Assert.Equal("sharp>dull", values("20003"))
        Assert.Equal("Left", values("20004"))
        Assert.Equal("at night|Walking", values("20005"))
        Assert.Equal("3|Days", values("20006"))
        ' A checkbox or radio that was not posted saves "<F>"; a posted one saves "<T>".
        Assert.Equal("<F>", values("20031"))
        Assert.Equal("<T>", values("20032"))
        Assert.Equal("<T>", values("20034"))
        Assert.Equal("<F>", values("20035"))
        ' A check-with-text pair saves "Y|" or "N|" followed by its text, so the unposted 20037
        ' saves "N|".
        Assert.Equal("Y|Penicillin", values("20036"))
        Assert.Equal("N|", values("20037"))
        Assert.Equal("Soft", values("20045"))
        ' 20041 was never named in the call, but Browser.Fields posts the default value the markup
        ' holds.
        Assert.Equal("750", values("20041"))
        Assert.Single(Regex.Matches(browser.Html, "name=""rptrShowPrevListEntry\$ctl\d+\$ExtrBtnEdit"""))
        Assert.Equal("Back pain", browser.Value("20001"))
        Assert.Equal("Penicillin", browser.Value("20036"))
        Assert.Contains("checked", browser.Tag("chkForTextBox_20036"))
    End Sub

    <Fact>
    Public Sub SaveChecksStoreNothing()
        Dim browser As New Browser()
        browser.Open(Browser.InPatient)
        ' This pair overwrites the "V" that Browser.Save set for the Lab flag.
        browser.Save("hidLabValid", "I", "20001", "x")
        Assert.Contains("Please mark Lab/Imaging", browser.Messages())
        browser.Save("hidPatTreatValid", "", "20001", "x")
        Assert.Contains("Please mark patient treat", browser.Messages())
        Save(browser, "")
        Assert.Contains("Chief Complaint Cannot be blank", browser.Messages())
        ' With Template=Y, a complaint that still contains XXXX is refused.
        browser.Open(Browser.InPatient & "&Template=Y")
        Save(browser, "Pain since XXXX")
        Assert.Contains("Please Fill Chief Complaint", browser.Messages())
        ' None of the four refused saves stored any row.
        Assert.Equal("0", Db.Scalar("SELECT COUNT(*) FROM EMR_ICC"))
    End Sub

    <Fact>
    Public Sub SavingAgainLogsTheEarlierVersion()
        Dim browser As New Browser()
        browser.Open(Browser.InPatient)
        Save(browser, "Back pain")
        ' Saving while the same entry is loaded replaces its value, and the earlier value moves to
        ' EMR_ICC_LOG.
        Save(browser, "Back pain, worse")
        Assert.Equal({"Back pain, worse"}, Saved("20001"))
        Assert.Equal("Back pain", Db.Scalar("SELECT ICC_DATA FROM EMR_ICC_LOG WHERE EDN_SLNO = 20001"))
        ' The Content Log shows each log date as dd/MM/yyyy hh:mm:ss tt in the invariant culture.
        Dim logDate As String = Date.Parse(Db.Scalar("SELECT LOG_DATE FROM EMR_ICC_LOG LIMIT 1")).ToString("dd/MM/yyyy hh:mm:ss tt", Globalization.CultureInfo.InvariantCulture)
        Assert.Contains(logDate, browser.Html)
        browser.Post("rptrPageLogList$ctl01$ExtrBtnEdit")
        Assert.Equal("Back pain", browser.Value("20001"))
    End Sub

    <Fact>
    Public Sub NewStartsBlankAndSavesASecondEntry()
        Dim browser As New Browser()
        browser.Open(Browser.InPatient)
        Save(browser, "Back pain", "20036", "Penicillin")
        ' New clears the entry key in hdnIcnSlno and restores the defaults, so the next save
        ' creates a second entry.
        browser.Post("BtnNew")
        Assert.Equal("", browser.Value("20001"))
        Assert.Equal("None known", browser.Value("20036"))
        Assert.Equal("", browser.Value("hdnIcnSlno"))
        Save(browser, "Knee pain")
        Assert.Equal({"Back pain", "Knee pain"}, Saved("20001"))
    End Sub

    <Fact>
    Public Sub PrecedingDataShowsTheChosenEntry()
        Dim browser As New Browser()
        browser.Open(Browser.InPatient)
        Save(browser, "Back pain")
        browser.Post("BtnNew")
        Save(browser, "Knee pain")
        ' ctl02 is the item holding the earlier entry, and only the chosen item gets "S" in its
        ' hdnPrevSelected.
        browser.Post("rptrShowPrevListEntry$ctl02$ExtrBtnEdit")
        Assert.Equal("Back pain", browser.Value("20001"))
        Assert.Equal("", browser.Value("rptrShowPrevListEntry$ctl01$hdnPrevSelected"))
        Assert.Equal("S", browser.Value("rptrShowPrevListEntry$ctl02$hdnPrevSelected"))
    End Sub

    <Fact>
    Public Sub SingleUsePageOpensOnItsEntryWithoutNewOrPrecedingData()
        Dim browser As New Browser()
        browser.Open(Browser.InPatient)
        Save(browser, "Back pain")
        ' Tag returns an empty string when no element with that id is rendered, which is how the
        ' missing New button and list are checked.
        browser.Open(Browser.InPatient & "&SingleUse=True")
        Assert.Equal("Back pain", browser.Value("20001"))
        Assert.Equal("", browser.Tag("BtnNew"))
        Assert.Equal("", browser.Tag("div_btnPrevList"))
    End Sub
End Class
