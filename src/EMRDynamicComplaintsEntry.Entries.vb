Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.Services
Imports System.Web.HttpContext
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.HttpRequest
Imports System.Web.HttpServerUtility
Imports System.Linq
Imports System.Xml.XPath
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Web.UI.HtmlControls
Imports System.Web.Script.Services
Partial Public Class EMR_EMRIPDynamicPageGeneration

    ''' <summary>
    ''' Looks up the saved value for one control in a table of saved entries by matching EDN_SLNO to
    ''' CntrId, and returns ICC_DATA from the first match. It returns an empty string in three
    ''' cases: the table is Nothing, no row matches, or the matched ICC_DATA is DBNull.
    ''' </summary>
    Public Function GetSavedDataForControl(ByVal _dtData As DataTable, CntrId As String) As String
        If Not IsNothing(_dtData) Then
            ' CntrId is placed in the filter expression without quotes, so "12" gives the filter
            ' EDN_SLNO=12. The empty sort argument keeps table order, so FirstOrDefault picks the
            ' first matching row as stored.
            Dim dtrResults() As DataRow = _dtData.Select("EDN_SLNO=" & CntrId, "")
            Dim drResult As DataRow = dtrResults.FirstOrDefault
            If Not IsNothing(drResult) Then
                If IsDBNull(drResult.Item("ICC_DATA")) Then
                    Return ""
                Else
                    ' ICC_DATA comes back as Object and is converted to String implicitly on
                    ' return.
                    Return drResult.Item("ICC_DATA")
                End If
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Rebuilds one save request from the posted dynamic page. It reads the control tree for the
    ''' current page type, finds each generated control in the placeholder by its EDN_SLNO, and
    ''' encodes the control's value into IccData by control type. It then fills the header fields
    ''' from the request, hidden fields and session, and passes everything to SaveRequest. It
    ''' returns Nothing when no tree is found or when any exception occurs, and exceptions are
    ''' logged.
    ''' </summary>
    Private Function SavePage() As EMRIPDynamicPageGenerationDto

        Try

            Dim TreeList As DataTable
            Dim objDA As EMRIPDynamicPageGenerationBLL = New EMRIPDynamicPageGenerationBLL()
            Dim objDto As EMRIPDynamicPageGenerationDto = New EMRIPDynamicPageGenerationDto()
            Dim objOpCDto As OpConsultDto = New OpConsultDto()
            Dim objOpC As OpConsultBLL = New OpConsultBLL
            ' Starts at 1 and advances only when an entry is actually added, so saved entries are
            ' numbered 1..n in tree order with no gaps for skipped controls.
            Dim ControlIndxNo As Integer = 1

            TreeList = objDA.GenerateTreeForType(Request("PageType"), "")
            If Not IsNothing(TreeList) Then
                For Each dr As DataRow In TreeList.Rows
                    ' Declared As Object so that .value, .Text, .Checked and .SelectedValue bind
                    ' late at run time. Each case relies on the found control actually having the
                    ' member it reads.
                    Dim oVal As Object
                    ' Rows without a control type are skipped entirely: they get no entry and no
                    ' index number.
                    If Not IsDBNull(dr("EDC_CONTROLTYPE")) Then
                        Dim objDtl As EMRIPDynamicPageGenerationEntry = New EMRIPDynamicPageGenerationEntry
                        ' Control types not listed below fall through with an empty entry, and the
                        ' check after the Select still adds that entry unless the type is NEWDIV.
                        Select Case dr("EDC_CONTROLTYPE")
                            Case "TEXTAREA"
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                ' An empty text area is skipped with Continue For, so nothing is
                                ' saved for it and ControlIndxNo is not advanced.
                                If String.IsNullOrEmpty(oVal.value) Then
                                    Continue For
                                End If
                                objDtl.IccData = oVal.value
                                objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                            Case "TEXTAREASMALL"
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                If String.IsNullOrEmpty(oVal.value) Then
                                    Continue For
                                End If
                                objDtl.IccData = oVal.value
                                objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                            ' The main area and its "TextAreaFor_" companion are joined with ">",
                            ' so "a" and "b" are saved as "a>b". This type is never skipped, so
                            ' two empty areas are saved as ">".
                            Case "DBLTEXTAREA"
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                objDtl.IccData = oVal.value
                                oVal = PlsHldrDynamicContent.FindControl("TextAreaFor_" & dr("EDN_SLNO").ToString)
                                objDtl.IccData = objDtl.IccData & ">" & oVal.value
                                objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                            ' All checkbox kinds save an entry whether checked or not, as "<T>" or
                            ' "<F>", so the unchecked state is also persisted.
                            Case "JUMPCHECKBOX"
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                If oVal.Checked Then
                                    objDtl.IccData = "<T>"
                                    objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                                Else
                                    objDtl.IccData = "<F>"
                                    objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                                End If
                            Case "BUTTONCHECKBOX"
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                If oVal.Checked Then
                                    objDtl.IccData = "<T>"
                                    objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                                Else
                                    objDtl.IccData = "<F>"
                                    objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                                End If
                            Case "NORMALCHECKBOX"
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                If oVal.Checked Then
                                    objDtl.IccData = "<T>"
                                    objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                                Else
                                    objDtl.IccData = "<F>"
                                    objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                                End If
                            Case "DROPDOWN"
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                objDtl.IccData = oVal.SelectedValue
                                objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                            Case "DROPDOWNLISTS"
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)

                                ' When this row's serial equals hdnNextAppoint, the value is taken
                                ' from the raw posted form field of that name instead of the
                                ' server-side SelectedValue. The comparison is late-bound between
                                ' the row value and the hidden field's string.
                                If dr("EDN_SLNO") = hdnNextAppoint.Value Then
                                    objDtl.IccData = Request.Form(dr("EDN_SLNO").ToString)
                                Else
                                    objDtl.IccData = oVal.SelectedValue
                                End If
                                objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                            ' The free text comes first and the selected value second, joined by
                            ' "|"; for example, "note" and "V1" give "note|V1".
                            Case "DROPDOWNFREETEXT"
                                oVal = PlsHldrDynamicContent.FindControl("TextAreaFor_" & dr("EDN_SLNO").ToString)
                                objDtl.IccData = oVal.value
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                objDtl.IccData = objDtl.IccData & "|" & oVal.SelectedValue
                                objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                            ' The same "text|value" layout is used here, but the text comes from a
                            ' "TextBoxFor_" text box read through .text.
                            Case "TEXTDROPDOWN"
                                oVal = PlsHldrDynamicContent.FindControl("TextBoxFor_" & dr("EDN_SLNO").ToString)
                                objDtl.IccData = oVal.text
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                objDtl.IccData = objDtl.IccData & "|" & oVal.SelectedValue
                                objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                            ' Date, number and text boxes store their raw text unchanged and are
                            ' skipped when empty, like the text areas.
                            Case "DATETEXTBOX"
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                If String.IsNullOrEmpty(oVal.Text) Then
                                    Continue For
                                End If
                                objDtl.IccData = oVal.Text
                                objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                            Case "NUMBERTEXTBOX"
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                If String.IsNullOrEmpty(oVal.Text) Then
                                    Continue For
                                End If
                                objDtl.IccData = oVal.Text
                                objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                            Case "TEXTBOX"
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                If String.IsNullOrEmpty(oVal.Text) Then
                                    Continue For
                                End If
                                objDtl.IccData = oVal.Text
                                objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                            Case "NUMBER"
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                If String.IsNullOrEmpty(oVal.Text) Then
                                    Continue For
                                End If
                                objDtl.IccData = oVal.Text
                                objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                            ' An option control is stored with the same "<T>"/"<F>" flags as the
                            ' checkboxes.
                            Case "OPTION"
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                If oVal.Checked Then
                                    objDtl.IccData = "<T>"
                                    objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                                Else
                                    objDtl.IccData = "<F>"
                                    objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                                End If
                            ' The companion checkbox flag comes first, then the text, for example
                            ' "Y|pain" or "N|". An empty text is still saved as "Y|" or "N|".
                            Case "CHECKTEXTBOX"
                                Dim strCombinedText As String = ""
                                Dim strComboChked As String
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                Dim chkFTxt As Object = PlsHldrDynamicContent.FindControl("chkForTextBox_" & dr("EDN_SLNO").ToString)
                                If Not String.IsNullOrEmpty(oVal.value) Then
                                    strCombinedText = oVal.value
                                End If
                                If chkFTxt.Checked Then
                                    strComboChked = "Y"
                                Else
                                    strComboChked = "N"
                                End If
                                objDtl.IccData = strComboChked & "|" & strCombinedText
                                objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim

                            Case "CHECKTEXTBOXSMALL"
                                Dim strCombinedText As String = ""
                                Dim strComboChked As String
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                Dim chkFTxt As Object = PlsHldrDynamicContent.FindControl("chkForTextBox_" & dr("EDN_SLNO").ToString)
                                If Not String.IsNullOrEmpty(oVal.value) Then
                                    strCombinedText = oVal.value
                                End If
                                If chkFTxt.Checked Then
                                    strComboChked = "Y"
                                Else
                                    strComboChked = "N"
                                End If
                                objDtl.IccData = strComboChked & "|" & strCombinedText
                                objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim

                            ' A button carries no data; only its serial is stored, but it still
                            ' takes an index number.
                            Case "NEWBUTTON"
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                            ' Both label types save the label's displayed text as the entry data.
                            Case "NEWLABEL"
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                objDtl.IccData = oVal.Text
                                objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                            Case "FULLABEL"
                                oVal = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                                objDtl.IccData = oVal.Text
                                objDtl.EdnSlno = dr("EDN_SLNO").ToString.Trim
                        End Select
                        ' NEWDIV rows are the only typed rows never added. Every other typed row
                        ' that reached this point is numbered and appended, including types the
                        ' Select did not match.
                        If dr("EDC_CONTROLTYPE") <> "NEWDIV" Then

                            objDtl.ControlIndxNo = ControlIndxNo
                            objDto.ListOfEntry.Add(objDtl)
                            ControlIndxNo += 1
                        End If
                    End If
                Next

                ' CvSlno and TrSlno are optional; they are trimmed and assigned only when present
                ' in the request.
                If Not IsNothing(Request("CvSlno")) Then
                    objDto.CVSlNo = Request("CvSlno").Trim
                End If
                If Not IsNothing(Request("TrSlno")) Then
                    objDto.TransSlNo = Request("TrSlno").Trim
                End If
                ' The entry date text is converted with a day-first, 12-hour pattern into
                ' CdEntDate. This must happen before the follow-up branch, which copies CdEntDate
                ' into VisitDate.
                _genFun.ConvertToDate(txt_DateTime.Value, objDto.CdEntDate, "dd/MM/yyyy hh:mm:ss tt")

                ' For follow-up calls the consultation is looked up by visit, patient and doctor.
                ' An OpnKey of 0 means none was found, so a new consultation is saved first and
                ' its key is used.
                If Request("CallFrom") = "Follow" Then
                    objOpCDto = objOpC.GetOpConsultation(Request("VisitNo"), Request("Pt_No"), Request("DoCode"), "N")

                    If objOpCDto.OpnKey = 0 Then
                        objOpCDto.VisitSlNo = Request("VisitNo")
                        objOpCDto.PatientNo = Request("Pt_No")
                        objOpCDto.DoctorCode = Request("DoCode")
                        objOpCDto.UserCode = Session("UserCode")
                        objOpCDto.OtherDiagnosis = ""
                        objOpCDto.VisitDate = objDto.CdEntDate
                        objOpCDto = objOpC.Save(objOpCDto)
                        objDto.OpnKey = objOpCDto.OpnKey
                    Else
                        objDto.OpnKey = objOpCDto.OpnKey
                    End If

                Else
                    ' Otherwise the key comes from the hidden field set by
                    ' FillPreviousListRepeater or by a log-list click.
                    objDto.OpnKey = hdnOpnKey.Value.Trim
                End If
                objDto.OPIP = Request("OPIP")

                ' IP pages record the IpNo. All other pages record the visit number and update the
                ' visit's statuses before SaveRequest is called.
                If Request("OPIP") = "IP" Then
                    objDto.IpNo = Request("IpNo")
                Else
                    objDto.VisitSlNo = Request("VisitNo")

                    Dim dt As DataTable
                    'Updating result ready status
                    objOpC.UpdateRsltReadyStatus(Request("VisitNo"), hdnDocCode.Value)
                    dt = objOpC.GetReconsultstatus(Request("VisitNo"), Request("DoCode"))
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            ' The DBNull checks are evaluated before AndAlso, so null values never
                            ' reach the "C" and "Y" comparisons. Reconsult status changes only
                            ' when the status is "C" and RECONSULT is "Y".
                            If (Not IsDBNull(dt.Rows(0)("VSC_STATUS")) And Not IsDBNull(dt.Rows(0)("RECONSULT"))) AndAlso (dt.Rows(0)("VSC_STATUS") = "C" And dt.Rows(0)("RECONSULT") = "Y") Then
                                If Not objOpC.ChangeReconsultStatus(Request("VisitNo"), Request("Docode")) Then
                                    ' A failed status change only shows a client error; the save
                                    ' still goes ahead.
                                    RunScript("ShowError('Error','Unable to update visit status');", False)
                                End If
                            End If
                        End If
                    End If
                End If

                objDto.PtNo = Request("Pt_No")


                ' IcnSlno comes from the hidden field filled when a previous entry or log item was
                ' selected.
                objDto.IcnSlno = hdnIcnSlno.Value.Trim

                objDto.EdnType = Request("PageType")
                objDto.DoctorCode = hdnDocCode.Value
                objDto.UserCode = Session("UserCode")
                objDto.MultiHospitalCode = Session("HoCode")

                ' The populated DTO, entries and header together, is handed to the business layer,
                ' and its result becomes this method's result.
                Return objDA.SaveRequest(objDto)

            Else
                Return Nothing
            End If

        Catch ex As Exception
            ' The log entry includes the method name and the raw URL. Returning Nothing leaves the
            ' caller unable to tell a failure from a missing tree.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Shows or clears the page message box through a registered jQuery script. An empty message
    ''' empties and hides the box. Otherwise the box is shown and, unless bAutoHide is False, fades
    ''' out after 4000 ms.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional bAutoHide As Boolean = True)
        Dim sscript As String = ""
        If sMessage = "" Then
            sscript = "$('#divMessage').html('').hide();"
        Else
            sscript = "$('#divMessage').html('" & sMessage & "');" & "$('#divMessage').show();"
            If bAutoHide Then sscript = sscript & "$('#divMessage').delay(4000).fadeOut('slow');"
        End If
        ' The script key combines a timestamp with Rnd(500), so that several message scripts
        ' registered in the same second still get distinct keys.
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, Date.Now.ToString("yyyyMMddHHmmss") & Rnd(500), sscript, True)
    End Sub
    ''' <summary>
    ''' Loads the saved entries for this patient, visit or IP and page type into the previous-list
    ''' repeater. It marks the first row as selected and makes it the target of later saves, then
    ''' runs the client script that highlights the selection.
    ''' </summary>
    Public Sub FillPreviousListRepeater()
        Dim objDA As EMRIPDynamicPageGenerationBLL = New EMRIPDynamicPageGenerationBLL
        Dim dtProcList As DataTable
        Dim objDto As EMRIPDynamicPageGenerationDto = New EMRIPDynamicPageGenerationDto

        objDto.IpNo = Request("IpNo")
        objDto.PtNo = Request("PT_NO")
        objDto.VisitSlNo = Request("VisitNo")
        objDto.EdnType = Request("PageType")
        objDto.OPIP = Request("OPIP")

        dtProcList = objDA.GetListOfSavedMaster(objDto)

        ' The RowSel column is added even when there are no rows, so the bound template can always
        ' reference it.
        dtProcList.Columns.Add("RowSel")
        If dtProcList.Rows.Count > 0 Then
            ' The first row's keys go into the hidden fields that SavePage and the log list read.
            ' When there are no rows, the hidden fields keep their previous values.
            hdnOpnKey.Value = dtProcList.Rows(0).Item("opnKey")
            hdnIcnSlno.Value = dtProcList.Rows(0).Item("IcnSlno")
            dtProcList.Rows(0).Item("RowSel") = "S"
        End If
        rptrShowPrevListEntry.DataSource = dtProcList
        rptrShowPrevListEntry.DataBind()
        _genFun.RunScript(Me, "ShowPrevListEntryDataSelected()", True)

    End Sub
    ''' <summary>
    ''' Binds the log repeater to the history of one saved entry, identified by OpnKey and IcnSlno
    ''' together with the IP number and page type.
    ''' </summary>
    Private Sub FillLogList(ByVal OpnKey As String, ByVal IcnSlno As String)

        Dim objDA As EMRIPDynamicPageGenerationBLL = New EMRIPDynamicPageGenerationBLL
        Dim objDto As EMRIPDynamicPageGenerationDto = New EMRIPDynamicPageGenerationDto

        objDto.IpNo = Request("IpNo")
        objDto.EdnType = Request("PageType")
        objDto.OpnKey = OpnKey
        objDto.IcnSlno = IcnSlno

        rptrPageLogList.DataSource = objDA.GetLogListForSavedMaster(objDto)
        rptrPageLogList.DataBind()
    End Sub
    ''' <summary>
    ''' Handles a click on a log item. The clicked control's data attributes become the current keys
    ''' and log serial, and hdnLogPageCall marks the page as showing a log entry. The dynamic page
    ''' is then rebuilt.
    ''' </summary>
    Protected Sub rptrPageLogList_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles rptrPageLogList.ItemCommand

        hdnOpnKey.Value = e.CommandSource.Attributes("data-opnkey").ToString
        hdnIcnSlno.Value = e.CommandSource.Attributes("data-icdslno").ToString
        hdnLogSlno.Value = e.CommandSource.Attributes("data-logslno").ToString
        hdnLogPageCall.Value = True
        ' The placeholder is cleared first, so the rebuilt controls are not added beside the old
        ' ones with the same IDs, which FindControl relies on.
        PlsHldrDynamicContent.Controls.Clear()

        CreatePageFor(Request("PageType"), False)

    End Sub
End Class
