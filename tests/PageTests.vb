Imports System.Globalization

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The page as it opens for the sample in-patient.</summary>
Public Class PageTests
    ''' <summary>
    ''' Resets the database before each test; the assembly attribute above runs the tests one at a
    ''' time because they share one database file.
    ''' </summary>
    Public Sub New()
        Db.Reset()
    End Sub

    <Fact>
    Public Sub SignedInPageShowsTheFormBuiltFromTheTree()
        Dim browser As New Browser()
        Dim html As String = browser.Open(Browser.InPatient)
        Assert.Contains("Date & Time:</label>", html)
        ' The page's scripts must end directly before the closing head tag.
        Assert.Matches("</script>\s*</head>", html)
        Assert.Equal("Dr John Smith", browser.Value("txt_doctorName"))
        Assert.Contains("<div id=""div_pageTitle"" class=""TitleDisplay"">Complaints</div>", html)
        Dim shown As Date
        Assert.True(Date.TryParseExact(browser.Value("txt_DateTime"), "dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture, DateTimeStyles.None, shown))
        Assert.Equal(Date.Today, shown.Date)
        For Each node As DataRow In Db.Query("SELECT EDN_SLNO FROM EMR_DYNNODE").Rows
            ' Each node in EMR_DYNNODE must appear exactly once as an id, either bare or prefixed
            ' with divfor_ or btn_, so the form has one control per tree node.
            Assert.Single(Regex.Matches(html, "\b(id|ID)=""(divfor_|btn_)?" & node(0).ToString() & """"))
        Next
        Assert.Equal("None known", browser.Value("20036"))
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), browser.Value("20007"))
        Assert.Equal("20035", browser.Value("ALCOHOL"))
        Assert.Contains(">kg</span>", html)
        Assert.Contains("<li class='Item' data-slno=10122><a>1.Presenting Complaints</a></li>", html)
        Assert.Contains("value=""Fill Up""", html)
        ' This comes from the sample vitals; ClinicalTests adds a newer row to change it.
        Assert.Equal("24.22", browser.Value("hdnBMI"))
    End Sub

    <Fact>
    Public Sub UnsignedRequestIsSentToSignIn()
        Dim browser As New Browser(signIn:=False)
        browser.Open(Browser.InPatient)
        ' Browser does not follow redirects, so the sign-in target is read from the Location
        ' header.
        Assert.StartsWith("/signin.axd?ReturnUrl=", browser.Location)
        Assert.Contains(Uri.EscapeDataString("/EMR/EMRDynamicComplaintsEntry.aspx"), browser.Location, StringComparison.OrdinalIgnoreCase)
    End Sub
End Class
