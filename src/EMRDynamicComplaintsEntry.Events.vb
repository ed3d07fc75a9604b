Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System
Imports System.Web
Imports System.Web.UI
Imports System.Web.Services
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Web.UI.HtmlControls
Imports System.Globalization
Imports System.IO
Imports System.Data
Imports System.Reflection


Partial Class EMR_EMRIPDynamicPageGeneration

    ''' <summary>
    ''' Handles the events of a dynamic clinical entry page: loading, saving, starting a new entry,
    ''' reopening a previous entry and fetching BMI. On every request Page_Load rebuilds the dynamic
    ''' controls through CreatePageFor, then queues client scripts that set up the browser side.
    ''' Save, New and the previous-list command each set or clear the hidden keys hdnOpnKey and
    ''' hdnIcnSlno, empty PlsHldrDynamicContent, and call CreatePageFor again so the page shows the
    ''' chosen entry. A discharge found by IPDischargeBLL.CheckDischarge blocks saving.
    ''' </summary>
    Private Sub ShowHideAutoFillTemplateButton()
        Try

            Dim objBLL As New EMRIPDynamicPageGenerationBLL
            Dim dt As DataTable = objBLL.GenerateTreeForType(Request("PageType"), "")

            ' The button shows when at least one layout row for this page type has a non-null
            ' EDN_TEMPLATESLNO.
            Dim rows() As DataRow = dt.Select(" EDN_TEMPLATESLNO is not null", "")

            If rows.Count > 0 Then
                Me.btnFillTemplate.Visible = True
            Else
                Me.btnFillTemplate.Visible = False
            End If

        Catch ex As Exception
            ' Errors are only logged, so the button keeps its markup visibility.
            Me._genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _genFun.CheckSession()

        ' Scripts passed to this page's RunScript with False run as registered, without the
        ' document-ready wrapper.
        RunScript("LoadDiagnosis();", False)

        RunScript("LoadInvestigations();", False)
        RunScript("Allergies();", False)

        RunScript("Vitals();", False)

        If IsPostBack = False Then
            Me.LoadBMIDetails()
            Me.InitializePage()
            Me.FillPreviousListRepeater()
            Me._genFun.RunScript(Me, "CallDefault();", False)


            ' When SingleUse is absent, the previous-list div and BtnNew keep their markup
            ' visibility.
            If Not IsNothing(Request("SingleUse")) Then
                If Request("SingleUse") = "True" Then
                    div_btnPrevList.Visible = False
                    BtnNew.Visible = False
                Else
                    div_btnPrevList.Visible = True
                    BtnNew.Visible = True
                End If
            End If

            ' Unlike SingleUse, a missing EnableRepeat hides the repeat section.
            If Not IsNothing(Request("EnableRepeat")) Then
                If Request("EnableRepeat") = "True" Then
                    div_Repeat.Visible = True
                Else
                    div_Repeat.Visible = False
                End If
            Else
                div_Repeat.Visible = False
            End If

            hdnLogPageCall.Value = False

            ShowHideAutoFillTemplateButton()
            LoadGotoLabels()

        Else
            ' Every postback marks the page as changed.
            hdnChanged.Value = "1"
        End If
        ' This runs on every request, including postbacks, because dynamically created controls
        ' must exist again before ASP.NET can restore their posted values. The Trim call requires
        ' PageType in the query.
        Me.CreatePageFor(Request("PageType").Trim, Not IsPostBack)
        Dim IpDisBLL As New IPDischargeBLL
        Dim Discharge As String = IpDisBLL.CheckDischarge(Request("IpNo"))
        ' Any non-empty result from CheckDischarge counts as discharged. Both buttons are disabled
        ' for this response.
        If Discharge <> "" Then
            Me._genFun.RunScript(Me, "ShowError('Warning','Patient Already Discharged');", False)
            btSave.Disabled = True
            BtnNew.Disabled = True
        End If

        txt_DateTime.Disabled = True
        Me._genFun.RunScript(Me, "resetDatePicker();CheckTemplate();ExpandTextArea();", True)

        ' For outpatient requests, DisableControls runs here and again at the end of this method.
        If Request("OPIP").Trim = "OP" Then
            DisableControls()
        End If

        If Request("CallFrom") = "Follow" Then
            Me._genFun.RunScript(Me, "FollowUp();", True)
            LoadBMIDetails()
        End If
        ' The focus target comes from CtrlId. It is JavaScript-encoded so the value stays inside
        ' the jQuery selector string.
        RunScript("HideOtherPagesCtrls();" & "$('#" & HttpUtility.JavaScriptStringEncode(CtrlId.Value) & "').focus();", False)
        Me._genFun.RunScript(Me, "MListSize();", True)

        ' Together with the next check, this runs ChkTextSelectInitial on every request.
        ' ChkTextSelectFollow runs only when CallFrom is not "Follow".
        If Request("CallFrom") <> "Follow" Then
            Me._genFun.RunScript(Me, "ChkTextSelectInitial();", True)
            Me._genFun.RunScript(Me, "ChkTextSelectFollow();", True)
        End If
        If Request("CallFrom") = "Follow" Then
            Me._genFun.RunScript(Me, "ChkTextSelectInitial();", True)
        End If
        Me._genFun.RunScript(Me, "ChkTickOpt();", True)
        Me._genFun.RunScript(Me, "Bullet();", True)
        Me._genFun.RunScript(Me, "RiskDefault();", True)
        Me._genFun.RunScript(Me, "TestDdlFill();", True)

        Me._genFun.RunScript(Me, "CheckboxToggle();", True)

        Me._genFun.RunScript(Me, "HeaderCollapse();", True)
        Me._genFun.RunScript(Me, "DurationVal();", True)
        DisableControls()
    End Sub


    Private Sub DisableControls()
        Try
            Dim objOpConsult As New OpConsultBLL
            ' Editability is decided per visit, patient number and doctor code from the query
            ' string.
            Dim Edit As Boolean = objOpConsult.IsEditable(Request("VisitNo"), Request("pt_no"), Request("DoCode"))
            If Edit = False Then
                ' The script disables every input, select and textarea on the client once the
                ' document is ready. Server-side control state is unchanged.
                Me._genFun.RunScript(Me, "$(document).ready(function() {    " &
                                "$('input, select,  textarea').attr('disabled','disabled'); });", False)

            End If

        Catch ex As Exception
            ' On failure the error is only logged and the page stays editable.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    Protected Sub btSave_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSave.ServerClick
        Dim IpDisBLL As New IPDischargeBLL
        Dim Discharge As String = IpDisBLL.CheckDischarge(Request("IpNo"))
        ' A discharged patient only gets a warning, and none of the checks or the save below run.
        If Discharge <> "" Then
            Me._genFun.RunScript(Me, "ShowError('Warning','Patient Already Discharged');", False)
        Else
            Me._genFun.RunScript(Me, "CheckboxSystemsRevValid();", True)
            Me._genFun.RunScript(Me, "CheckboxHistoryValid();", True)
            Me._genFun.RunScript(Me, "CheckboxFamilyValid();", True)
            Me._genFun.RunScript(Me, "CheckboxPastMediValid();", True)
            Me._genFun.RunScript(Me, "CheckboxLabValid();", True)
            Me._genFun.RunScript(Me, "CheckboxPatReceiveValid();", True)
            Me._genFun.RunScript(Me, "CheckboxPatFeelValid();", True)
            Me._genFun.RunScript(Me, "CheckboxROMValid();", True)
            Me._genFun.RunScript(Me, "CheckboxPatPainValid();", True)
            Me._genFun.RunScript(Me, "CheckboxPatScheduleValid();", True)
            Me._genFun.RunScript(Me, "CheckboxPatTreatValid();", True)


            ' Each hidden flag is read from the posted form. The validation scripts registered in
            ' this handler run only after the response reaches the browser. A flag of "I" or empty
            ' stops the save, shows the group's warning and focuses that group's element.
            Me._genFun.RunScript(Me, "CheckboxSystemsRevValid();", True)
            If hidSystemsRevValid.Value = "I" Or hidSystemsRevValid.Value = "" Then
                Me._genFun.RunScript(Me, "ShowError('Warning','Please mark systems review');", False)
                ' The numeric ID is the EDN_SLNO of the section heading that receives focus.
                Me.RunScript(" $('#10118').focus();", True)
                Exit Sub
            End If
            Me._genFun.RunScript(Me, "CheckboxHistoryValid();", True)
            If hidHistoryValid.Value = "I" Or hidHistoryValid.Value = "" Then
                Me._genFun.RunScript(Me, "ShowError('Warning','Please mark history of trauma');", False)
                Me.RunScript(" $('#10123').focus();", True)
                Exit Sub
            End If

            Me._genFun.RunScript(Me, "CheckboxFamilyValid();", True)
            If hidFamilyValid.Value = "I" Or hidFamilyValid.Value = "" Then
                Me._genFun.RunScript(Me, "ShowError('Warning','Please mark family history');", False)
                Me.RunScript(" $('#10129').focus();", True)
                Exit Sub
            End If

            Me._genFun.RunScript(Me, "CheckboxPastMediValid();", True)
            If hidPastMediValid.Value = "I" Or hidPastMediValid.Value = "" Then
                Me._genFun.RunScript(Me, "ShowError('Warning','Please mark past medical history');", False)
                Me.RunScript(" $('#10132').focus();", True)
                Exit Sub
            End If

            Me._genFun.RunScript(Me, "CheckboxLabValid();", True)
            If hidLabValid.Value = "I" Or hidLabValid.Value = "" Then
                Me._genFun.RunScript(Me, "ShowError('Warning','Please mark Lab/Imaging');", False)
                Me.RunScript(" $('#10135').focus();", True)
                Exit Sub
            End If


            Me._genFun.RunScript(Me, "CheckboxPatReceiveValid();", True)
            If hidPatientRecValid.Value = "I" Or hidPatientRecValid.Value = "" Then
                Me._genFun.RunScript(Me, "ShowError('Warning','Please mark patient received');", False)
                Me.RunScript(" $('#10287').focus();", True)
                Exit Sub
            End If


            Me._genFun.RunScript(Me, "CheckboxPatFeelValid();", True)
            If hidPatientFeelValid.Value = "I" Or hidPatientFeelValid.Value = "" Then
                Me._genFun.RunScript(Me, "ShowError('Warning','Please mark patient feel');", False)
                Me.RunScript(" $('#10306').focus();", True)
                Exit Sub
            End If


            Me._genFun.RunScript(Me, "CheckboxPatPainValid();", True)
            If hidPainValid.Value = "I" Or hidPainValid.Value = "" Then
                Me._genFun.RunScript(Me, "ShowError('Warning','Please mark patient pain');", False)
                Me.RunScript(" $('#10311').focus();", True)
                Exit Sub
            End If

            Me._genFun.RunScript(Me, "CheckboxROMValid();", True)
            If hidROMValid.Value = "I" Or hidROMValid.Value = "" Then
                Me._genFun.RunScript(Me, "ShowError('Warning','Please mark range of motion');", False)
                Me.RunScript(" $('#10316').focus();", True)
                Exit Sub
            End If

            Me._genFun.RunScript(Me, "CheckboxPatScheduleValid();", True)
            If hidPatScheduledValid.Value = "I" Or hidPatScheduledValid.Value = "" Then
                Me._genFun.RunScript(Me, "ShowError('Warning','Please mark patient schedule');", False)
                Me.RunScript(" $('#10335').focus();", True)
                Exit Sub
            End If


            Me._genFun.RunScript(Me, "CheckboxPatTreatValid();", True)
            If hidPatTreatValid.Value = "I" Or hidPatTreatValid.Value = "" Then
                Me._genFun.RunScript(Me, "ShowError('Warning','Please mark patient treat');", False)
                Me.RunScript(" $('#10343').focus();", True)
                Exit Sub
            End If

            ' Server checks run only after every checkbox group has passed, in the order above.
            ' The first failing group ends the handler.
            If ValidatePage() = False Then Exit Sub
            Dim savedEntry As EMRIPDynamicPageGenerationDto = SavePage()
            ' A Nothing result from SavePage is reported as a save error, and the entry keys are
            ' left unchanged.
            If Not IsNothing(savedEntry) Then
                FillPreviousListRepeater()
                ' Keeping the saved entry's keys means later saves and rebuilds refer to this
                ' entry.
                hdnOpnKey.Value = savedEntry.OpnKey
                hdnIcnSlno.Value = savedEntry.IcnSlno
                ' The placeholder is cleared before CreatePageFor adds the controls again, so the
                ' saved values are shown.
                PlsHldrDynamicContent.Controls.Clear()
                Me.CreatePageFor(Request("PageType"), False)

                Me._genFun.RunScript(Me, "ShowError('Info','Data Saved');", False)
                Me._genFun.RunScript(Me, "SaveResetTextarea();", False)
                Me._genFun.RunScript(Me, "ExpandTextArea();", False)
            Else
                Me._genFun.RunScript(Me, "ShowError('Error','Error While Save');", False)
            End If
        End If
    End Sub

    Protected Sub BtnNew_ServerClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnNew.ServerClick
        ' Clearing both keys means the page has no selected entry when it is rebuilt.
        hdnOpnKey.Value = ""
        hdnIcnSlno.Value = ""
        txt_DateTime.Disabled = True
        If Request("OPIP") = "OP" Then
            ' Outpatient entries combine the visit date from the query with the current time in
            ' "hh:mm:ss tt". Inpatient entries use the full current timestamp.
            txt_DateTime.Value = Request("VisitDate") & " " & DateTime.Now.ToString("hh:mm:ss tt", CultureInfo.InvariantCulture)
        Else
            txt_DateTime.Value = DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
        End If

        PlsHldrDynamicContent.Controls.Clear()
        Me.CreatePageFor(Request("PageType"), False)
    End Sub

    Protected Sub rptrShowPrevListEntry_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptrShowPrevListEntry.ItemCommand
        Try
            Dim dt As DataTable
            Dim dr As DataRow
            dt = New DataTable
            dt.Columns.Add("opnKey")
            dt.Columns.Add("IcnSlno")
            dt.Columns.Add("IcdEntDate")
            dt.Columns.Add("RowSel")
            With rptrShowPrevListEntry
                ' The repeater's data is rebuilt from each item's hidden fields, so rebinding
                ' keeps the same rows and changes only the selection mark.
                For i As Integer = 0 To rptrShowPrevListEntry.Items.Count - 1
                    dr = dt.NewRow
                    dr("opnKey") = CType(.Items(i).FindControl("hdnPrevopnKey"), HtmlInputHidden).Value
                    dr("IcnSlno") = CType(.Items(i).FindControl("hdnPrevIcnSlno"), HtmlInputHidden).Value
                    dr("IcdEntDate") = CType(.Items(i).FindControl("hdnPrevIcdEntDate"), HtmlInputHidden).Value
                    ' A row is marked "S" only when both its opnKey and IcnSlno match the clicked
                    ' control's data attributes. For example, a click carrying opnkey 5 and
                    ' icdslno 2 marks only the item whose hidden values are 5 and 2. CommandSource
                    ' is late bound and must expose Attributes.
                    If e.CommandSource.Attributes("data-opnkey").ToString = (CType(.Items(i).FindControl("hdnPrevopnKey"), HtmlInputHidden)).Value And _
                       e.CommandSource.Attributes("data-icdslno").ToString = (CType(.Items(i).FindControl("hdnPrevIcnSlno"), HtmlInputHidden)).Value Then
                        dr("RowSel") = "S"
                    Else
                        dr("RowSel") = ""
                    End If
                    dt.Rows.Add(dr)
                Next
            End With

            rptrShowPrevListEntry.DataSource = dt
            rptrShowPrevListEntry.DataBind()

            ' The clicked entry's keys are stored before CreatePageFor rebuilds the page.
            hdnOpnKey.Value = e.CommandSource.Attributes("data-opnkey").ToString
            hdnIcnSlno.Value = e.CommandSource.Attributes("data-icdslno").ToString

            PlsHldrDynamicContent.Controls.Clear()
            Me.CreatePageFor(Request("PageType"), False)
            Me._genFun.RunScript(Me, "ShowPrevListEntryDataSelected()", True)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    Private Function GetIntakeDrainage(ByVal _default As String) As String
        Dim _ipIntakeOutputBLL As New IntakeOutputBLL
        Dim dt As DataTable
        Dim entdate As Date
        ' The current time is formatted and then converted back to a Date through ConvertToDate
        ' with the same pattern. This conversion is outside the Try.
        Dim _entdate As String = Date.Now.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
        Me._genFun.ConvertToDate(_entdate, entdate, "dd/MM/yyyy hh:mm:ss tt")
        Try
            dt = _ipIntakeOutputBLL.GetIntakeDrainageSum(Request("IpNo"), entdate)
            ' The placeholder is upper-cased before matching, so "[*intake*]" also returns
            ' INTAKE_SUM. Any other text is returned unchanged.
            Select Case _default.ToUpper
                Case "[*INTAKE*]"
                    Return dt.Rows(0)("INTAKE_SUM").ToString
                Case "[*DRAINAGE*]"
                    Return dt.Rows(0)("DRAIN_SUM").ToString
                Case Else
                    Return _default

            End Select
        Catch ex As Exception
            ' Any failure returns an empty string instead of the placeholder, including an empty
            ' result table, where Rows(0) throws.
            Return ""
        End Try
    End Function

    Protected Sub btnFillTemplate_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnFillTemplate.ServerClick


    End Sub

    Private Sub LoadBMIDetails()
        Try
            Dim objVitals As New VitalsBLL()
            Dim dtBMI As New DataTable
            Dim DoCode As String
            Dim PtNo As String
            Dim VisitNo As String
            Dim Bmi As String
            PtNo = Request("Pt_No")
            VisitNo = Request("VisitNo")
            DoCode = Request("DoCode")

            ' Follow-up calls pass "Y" as the last argument. All other calls pass an empty string.
            If Request("CallFrom") = "Follow" Then
                dtBMI = objVitals.GetBMIDetails(PtNo, VisitNo, DoCode, "Y")
            Else
                dtBMI = objVitals.GetBMIDetails(PtNo, VisitNo, DoCode, "")
            End If

            ' With no BMI row, "0.00" is used, so the field always gets a value.
            If dtBMI.Rows.Count > 0 Then
                Bmi = dtBMI.Rows(0)("BMI")
            Else
                Bmi = "0.00"
            End If
            hdnBMI.Value = Bmi
            ' CtrlId and the BMI value are both JavaScript-encoded before going into the selector
            ' and the val() string.
            RunScript("$('#" & HttpUtility.JavaScriptStringEncode(CtrlId.Value) & "').val('" & HttpUtility.JavaScriptStringEncode(Bmi) & "');", False)


            RunScript("$('#" & HttpUtility.JavaScriptStringEncode(CtrlId.Value) & "').focus();", False)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    ''' <summary>
    ''' A shared web method has no page instance, so its inputs come from paramData instead of the
    ''' query string. A missing key throws KeyNotFoundException, which is logged, and the method
    ''' then returns Nothing.
    ''' </summary>
    <WebMethod()>
    Public Shared Function LoadBMIDetailsWeb(paramData As Dictionary(Of String, String)) As Dictionary(Of String, String)
        Dim _genFun As New GenFunction
        Try
            Dim objVitals As New VitalsBLL()
            Dim dtBMI As New DataTable
            Dim DoCode As String
            Dim PtNo As String
            Dim VisitNo As String
            Dim Bmi As String


            Dim returnVal As New Dictionary(Of String, String)
            PtNo = paramData("Pt_No")
            VisitNo = paramData("VisitNo")
            DoCode = paramData("DoCode")

            ' This uses the same Follow rule and the same "0.00" default as LoadBMIDetails.
            If paramData("CallFrom") = "Follow" Then
                dtBMI = objVitals.GetBMIDetails(PtNo, VisitNo, DoCode, "Y")
            Else
                dtBMI = objVitals.GetBMIDetails(PtNo, VisitNo, DoCode, "")
            End If

            If dtBMI.Rows.Count > 0 Then
                Bmi = dtBMI.Rows(0)("BMI")
            Else
                Bmi = "0.00"
            End If

            returnVal.Add("BMI", Bmi)

            Return returnVal

        Catch ex As Exception
            ' Logging reads HttpContext.Current, because a shared method has no Request property.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
        Return Nothing
    End Function

    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        ' With True, the script is wrapped in a jQuery document-ready handler.
        If addScriptTag = True Then Script = "$(document).ready(function() {   " & Script & "});"
        ' The key joins the current second with a Rnd value. Blocks registered in the same second
        ' then usually get distinct keys, because RegisterClientScriptBlock ignores a repeated key
        ' for the same type.
        System.Web.UI.ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    Protected Sub btnGetBMI_ServerClick(sender As Object, e As EventArgs) Handles btnGetBMI.ServerClick
        LoadBMIDetails()
    End Sub

    Protected Sub btnEnterComplaints_ServerClick(sender As Object, e As EventArgs) Handles btnEnterComplaints.ServerClick
        ' The hidden field carries the complaints chosen on the client. They are passed as one
        ' string to FillUpComplaints.
        Dim selectedComplaints As String = hdnEnterComplaints.Value

        FillUpComplaints(selectedComplaints)

    End Sub

End Class
