''' <summary>BMI, the complaint summary, the intake and drainage defaults and the discharged admission.</summary>
Public Class ClinicalTests
    ''' <summary>
    ''' xUnit builds a new instance for every test, so this reset runs before each one and clears
    ''' what earlier tests saved.
    ''' </summary>
    Public Sub New()
        Db.Reset()
    End Sub

    <Fact>
    Public Sub BmiComesFromTheNewestVitals()
        Dim browser As New Browser()
        browser.Open(Browser.InPatient)
        ' The row is dated one minute ahead so it is the newest vitals reading for P001 when the
        ' page asks for BMI again; the page first opened with 24.22.
        Db.Execute("INSERT INTO VITALS (PT_NO, VSC_SLNO, VT_DATE, BMI) VALUES ('P001', 7002, datetime('now', 'localtime', '+1 minutes'), 25.5)")
        ' Db.Reset does not touch VITALS, so the Finally block removes the added row even when an
        ' assertion fails.
        Try
            browser.Post("btnGetBMI")
            Assert.Equal("25.5", browser.Value("hdnBMI"))
            ' The page method is called directly as JSON, and the ASP.NET AJAX wrapper returns the
            ' result inside a "d" property.
            Dim method As String = "/EMR/EMRDynamicComplaintsEntry.aspx/LoadBMIDetailsWeb"
            ' For the same patient and visit, the call without CallFrom gives 23.1, while
            ' CallFrom=Follow gives the newest reading, 25.5.
            Assert.Equal("{""d"":{""BMI"":""23.1""}}", browser.Send(method, "{""paramData"":{""Pt_No"":""P001"",""VisitNo"":""7001"",""DoCode"":""D001"",""CallFrom"":""""}}", "application/json; charset=utf-8"))
            Assert.Equal("{""d"":{""BMI"":""25.5""}}", browser.Send(method, "{""paramData"":{""Pt_No"":""P001"",""VisitNo"":""7001"",""DoCode"":""D001"",""CallFrom"":""Follow""}}", "application/json; charset=utf-8"))
            ' A patient with no visit number gets the formatted zero "0.00".
            Assert.Equal("{""d"":{""BMI"":""0.00""}}", browser.Send(method, "{""paramData"":{""Pt_No"":""P002"",""VisitNo"":"""",""DoCode"":""D001"",""CallFrom"":""""}}", "application/json; charset=utf-8"))
        Finally
            Db.Execute("DELETE FROM VITALS WHERE BMI = 25.5")
        End Try
    End Sub

    <Fact>
    Public Sub EnterComplaintsAppendsTheTemplateLinesToItsSummary()
        Dim browser As New Browser()
        browser.Open(Browser.InPatient)
        ' hdnEnterComplaints names 20020 as the summary. The earlier text is kept, and each filled
        ' template field adds a line "* Pain Assessment , Label:value" ending in a line feed.
        browser.Post("btnEnterComplaints", "hdnEnterComplaints", "20020", "20020", "Earlier note", "20011", "Lower back", "20013", "7")
        Assert.Equal("Earlier note* Pain Assessment , Site:Lower back" & vbLf & "* Pain Assessment , Pain Score:7" & vbLf, browser.Value("20020"))
        ' Blank fields add no line and an empty summary starts fresh, so only the Severity line
        ' remains.
        browser.Post("btnEnterComplaints", "hdnEnterComplaints", "20020", "20020", "", "20011", "", "20012", "Severe", "20013", "")
        Assert.Equal("* Pain Assessment , Severity:Severe" & vbLf, browser.Value("20020"))
    End Sub

    <Fact>
    Public Sub IntakeAndDrainageDefaultToTodaysSums()
        Dim browser As New Browser()
        browser.Open(Browser.InPatient)
        ' Nothing is posted, so these are the sums the page fills in on opening.
        Assert.Equal("750", browser.Value("20041"))
        Assert.Equal("300", browser.Value("20042"))
    End Sub

    <Fact>
    Public Sub DischargedAdmissionCannotBeSaved()
        Dim browser As New Browser()
        browser.Open(Browser.Page & "&OPIP=IP&Pt_No=P002&IpNo=5002")
        Assert.Contains("Patient Already Discharged", browser.Messages())
        Assert.Contains("disabled=""disabled""", browser.Tag("btSave"))
        Assert.Contains("disabled=""disabled""", browser.Tag("BtnNew"))
        ' Browser posts __EVENTTARGET directly even though both buttons are disabled, so only the
        ' server's own check keeps EMR_ICN empty.
        browser.Save("20001", "Back pain")
        Assert.Equal("0", Db.Scalar("SELECT COUNT(*) FROM EMR_ICN"))
    End Sub
End Class
