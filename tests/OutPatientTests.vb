Imports System.Globalization

''' <summary>The out-patient page, the previous-visit prefill, the visit's status and the follow-up consultation.</summary>
Public Class OutPatientTests
    ''' <summary>
    ''' This is the script line the page writes to disable every field of a locked visit. The
    ''' doubled space must match exactly.
    ''' </summary>
    Private Const Disable As String = "$('input, select,  textarea').attr('disabled','disabled')"
    ''' <summary>
    ''' Passed as VisitDate, it shows that the page displays the visit's date rather than today.
    ''' </summary>
    Private ReadOnly LastWeek As Date = Date.Today.AddDays(-7)

    Public Sub New()
        Db.Reset()
    End Sub

    Private Sub Save(ByVal browser As Browser, ByVal complaint As String)
        browser.Save("20001", complaint)
        Assert.Contains("Data Saved", browser.Messages())
    End Sub

    <Fact>
    Public Sub PageShowsTheVisitDateAndLocksACompletedVisit()
        Dim browser As New Browser()
        browser.Open(Browser.OutPatient("7002", LastWeek))
        ' txt_DateTime combines the visit's date with the current time of day.
        Dim shown As Date = Date.ParseExact(browser.Value("txt_DateTime"), "dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
        Assert.Equal(LastWeek, shown.Date)
        ' The shown time must fall within one minute of now, either way.
        Assert.InRange((Date.Now - (Date.Today + shown.TimeOfDay)).TotalMinutes, -1, 1)
        Assert.DoesNotContain(Disable, browser.Html)
        browser.Open(Browser.OutPatient("7001", LastWeek))
        ' Db.Reset leaves 7001 with status 'C', so its page comes out locked.
        Assert.Contains(Disable, browser.Html)
    End Sub

    <Fact>
    Public Sub LastEntryOfAnEarlierVisitPrefillsANewVisitWhenTheDoctorChoosesIt()
        Dim browser As New Browser()
        browser.Open(Browser.OutPatient("7001", LastWeek))
        Save(browser, "Earlier pain")
        ' Saving the same entry twice leaves exactly one log row, which the prefilled page later
        ' lists as its single Content Log item.
        Save(browser, "Earlier pain")
        browser.Open(Browser.OutPatient("7002", Date.Today))
        Assert.Equal("", browser.Value("20001"))
        ' Prefill from the previous visit happens only while this doctor setting is 'Y'.
        Db.Execute("UPDATE DOCTOR_SETTINGS SET LOAD_PREV_DYN_DATA = 'Y'")
        browser.Open(Browser.OutPatient("7002", Date.Today))
        Assert.Equal("Earlier pain", browser.Value("20001"))
        Assert.Single(Regex.Matches(browser.Html, "name=""rptrPageLogList\$ctl\d+\$ExtrBtnEdit"""))
        ' The new visit's save creates its own entry and leaves visit 7001's entry unchanged.
        Save(browser, "Pain today")
        Assert.Equal("7001:Earlier pain,7002:Pain today", String.Join(",", Db.Query("SELECT H.VSC_SLNO, V.ICC_DATA FROM EMR_ICN H JOIN EMR_ICC V ON V.ICN_SLNO = H.ICN_SLNO " &
                                                                                 "WHERE V.EDN_SLNO = 20001 ORDER BY H.ICN_SLNO").AsEnumerable().Select(Function(r) r(0).ToString() & ":" & r(1).ToString())))
    End Sub

    <Fact>
    Public Sub SaveMarksTheResultReadyAndReopensAVisitSentBackForReconsultation()
        ' This marks visit 7001 as sent back for reconsultation.
        Db.Execute("UPDATE OP_VISIT SET RECONSULT = 'Y' WHERE VSC_SLNO = 7001")
        Dim browser As New Browser()
        browser.Open(Browser.OutPatient("7001", LastWeek))
        Save(browser, "Reconsulted")
        ' After the save the visit is open again, RECONSULT is cleared and the result is marked
        ' ready.
        Assert.Equal("O,N,Y", String.Join(",", Db.Query("SELECT VSC_STATUS, RECONSULT, RSLT_READY FROM OP_VISIT WHERE VSC_SLNO = 7001").Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub FollowUpSaveCreatesTheConsultationOnce()
        Dim browser As New Browser()
        browser.Open(Browser.OutPatient("7002", Date.Today) & "&CallFrom=Follow")
        Save(browser, "Follow up")
        Assert.Equal("1", Db.Scalar("SELECT COUNT(*) FROM OP_CONSULT WHERE VSC_SLNO = 7002 AND PT_NO = 'P001' AND DO_CODE = 'D001' AND USER_CODE = 'U001'"))
        Dim key As String = Db.Scalar("SELECT OPN_KEY FROM OP_CONSULT")
        browser.Post("BtnNew")
        Save(browser, "Follow up again")
        ' The second save after New reuses the existing consultation: OP_CONSULT still has one
        ' row, and both entries carry its OPN_KEY.
        Assert.Equal("1", Db.Scalar("SELECT COUNT(*) FROM OP_CONSULT"))
        Assert.Equal(key & "," & key, String.Join(",", Db.Query("SELECT OPN_KEY FROM EMR_ICN WHERE VSC_SLNO = 7002").AsEnumerable().Select(Function(r) r(0).ToString())))
    End Sub
End Class
