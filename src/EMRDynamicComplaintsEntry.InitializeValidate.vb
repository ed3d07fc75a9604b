' Builds and checks a dynamically generated EMR entry page for one doctor. InitializePage looks up
' the doctor named in the query string and fills the visible name, the hidden name and code, the
' entry timestamp and the page title. ValidatePage later reads back the timestamp field and the
' hidden doctor code, then loads the field definitions for the requested page type and checks each
' generated control in PlsHldrDynamicContent by its serial number. A failure focuses the offending
' field where one is known and raises a client-side ShowError call; the doctor check depends on
' hdnDocCode, which InitializePage sets only when the lookup finds a row.
Imports System.Globalization
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Web.CylazaUtilityWebsite

Partial Public Class EMR_EMRIPDynamicPageGeneration

    Public Sub InitializePage()
        Dim strDoCode As String = Request("DoCode").ToString
        Dim objDoctor As New DoctorBLL
        Dim outDtDocName As DataTable
        ' Single quotes in the code are doubled before it goes into the quoted filter, so a code
        ' such as O'B becomes 'O''B' rather than ending the literal early.
        outDtDocName = objDoctor.GetDatatable("A.DO_CODE='" & strDoCode.Replace("'", "''") & "'", "", "", "")
        ' With no matching row the name and code fields stay as they were, so hdnDocCode can
        ' remain empty and ValidatePage then reports that no doctor is selected.
        If Not IsNothing(outDtDocName) AndAlso outDtDocName.Rows.Count > 0 Then
            txt_doctorName.Value = "Dr " & outDtDocName.Rows(0).Item("DocName")
            hdnDocName.Value = "Dr " & outDtDocName.Rows(0).Item("DocName")
            hdnDocCode.Value = strDoCode
        End If
        If Request("OPIP") = "OP" Then
            ' Outpatient entries pair the visit date passed in the query with the current clock
            ' time, giving for example the visit date followed by 09:15:02 PM; the invariant
            ' culture keeps the AM/PM marker fixed whatever the server culture.
            txt_DateTime.Value = Request("VisitDate") & " " & DateTime.Now.ToString("hh:mm:ss tt", CultureInfo.InvariantCulture)
        Else
            ' Any other OPIP value, including none, stamps the current date and time in dd/MM/yyyy
            ' with a 12-hour clock.
            txt_DateTime.Value = DateTime.Now.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
        End If
        div_pageTitle.InnerText = Request("Title")
    End Sub

    ''' <summary>
    ''' Returns False when any check fails; the date and doctor checks do not stop processing, while
    ''' a failing field check leaves the loop at once, so the message shown is the last one
    ''' assigned.
    ''' </summary>
    Public Function ValidatePage() As Boolean
        Dim strError As String = ""
        Dim valid As Boolean = True
        Dim dt As DataTable
        Dim emrDynamicPageGen As New EMRIPDynamicPageGenerationBLL()
        ' Declared without a type, so the later .value and .Text reads are resolved at run time
        ' against whatever control FindControl returns.
        Dim obj

        Dim inputString As String = txt_DateTime.Value
        If String.IsNullOrEmpty(inputString) Then
            strError = "Date Field is Empty"
            valid = False
        End If

        Dim DocCode As String = hdnDocCode.Value
        If String.IsNullOrEmpty(DocCode) Then
            strError = "No Doctors Selected"
            valid = False
        End If

        ' Each returned row describes one field; EDC_CONTROLTYPE picks how its value is read,
        ' EDN_SLNO is the control ID and EDC_MANDATORY marks required fields.
        dt = emrDynamicPageGen.GenerateTreeForType(Request("PageType"), "")

        If Not IsNothing(dt) Then
            For Each dr As DataRow In dt.Rows
                ' Rows whose control type is null are passed over and never checked.
                If Not IsDBNull(dr("EDC_CONTROLTYPE")) Then
                    Dim emrDynamicPageGenEntry As New EMRIPDynamicPageGenerationEntry

                    ' Both textarea kinds read the control's value property, while the textbox and
                    ' dropdown kinds read Text.
                    Select Case dr("EDC_CONTROLTYPE")
                        Case "TEXTAREA"
                            obj = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            If dr("EDC_MANDATORY") = "Y" Then
                                If obj.value = "" Then
                                    strError = dr("EDC_DESC").ToString.Trim & " Cannot be blank"
                                    Dim str As String = dr("EDN_SLNO").ToString.Trim
                                    ' The focus script looks up a page element whose id is the
                                    ' serial number itself.
                                    _genFun.RunScript(Me, "$('#" & str & "').focus();", True)
                                    valid = False
                                    Exit For
                                ElseIf Request("Template") = "Y" Then
                                    If obj.value.ToString.IndexOf("XXXX") >= 0 Then
                                        strError = "Please Fill " & dr("EDC_DESC").ToString.Trim
                                        valid = False
                                        Exit For
                                    End If
                                End If
                            End If

                            ' A new entry object is filled for every row that reaches this point,
                            ' holding the field's value and its trimmed serial number.
                            emrDynamicPageGenEntry.IccData = obj.value
                            emrDynamicPageGenEntry.EdnSlno = dr("EDN_SLNO").ToString.Trim

                        ' Follows the same blank and template-marker rules as the TEXTAREA case.
                        Case "TEXTAREASMALL"
                            obj = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            If dr("EDC_MANDATORY") = "Y" Then
                                If obj.value = "" Then
                                    strError = dr("EDC_DESC").ToString.Trim & " Cannot be blank"
                                    Dim str As String = dr("EDN_SLNO").ToString.Trim
                                    _genFun.RunScript(Me, "$('#" & str & "').focus();", True)
                                    valid = False
                                    Exit For
                                ElseIf Request("Template") = "Y" Then
                                    If obj.value.ToString.IndexOf("XXXX") >= 0 Then
                                        strError = "Please Fill " & dr("EDC_DESC").ToString.Trim
                                        valid = False
                                        Exit For
                                    End If
                                End If
                            End If

                            emrDynamicPageGenEntry.IccData = obj.value
                            emrDynamicPageGenEntry.EdnSlno = dr("EDN_SLNO").ToString.Trim

                        ' Date, number and plain textbox fields are only checked for blank when
                        ' mandatory; no template-marker check applies to them.
                        Case "DATETEXTBOX"
                            obj = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            If dr("EDC_MANDATORY") = "Y" Then
                                If obj.Text = "" Then
                                    strError = dr("EDC_DESC").ToString.Trim & " Cannot be blank"
                                    Dim str As String = dr("EDN_SLNO").ToString.Trim
                                    _genFun.RunScript(Me, "$('#" & str & "').focus();", True)
                                    valid = False
                                    Exit For
                                End If
                            End If
                            emrDynamicPageGenEntry.IccData = obj.Text
                            emrDynamicPageGenEntry.EdnSlno = dr("EDN_SLNO").ToString.Trim

                        Case "NUMBERTEXTBOX"
                            obj = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            If dr("EDC_MANDATORY") = "Y" Then
                                If obj.Text = "" Then
                                    strError = dr("EDC_DESC").ToString.Trim & " Cannot be blank"
                                    Dim str As String = dr("EDN_SLNO").ToString.Trim
                                    _genFun.RunScript(Me, "$('#" & str & "').focus();", True)
                                    valid = False
                                    Exit For
                                End If
                            End If
                            emrDynamicPageGenEntry.IccData = obj.Text
                            emrDynamicPageGenEntry.EdnSlno = dr("EDN_SLNO").ToString.Trim

                        Case "TEXTBOX"
                            obj = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            If dr("EDC_MANDATORY") = "Y" Then
                                If obj.Text = "" Then
                                    strError = dr("EDC_DESC").ToString.Trim & " Cannot be blank"
                                    Dim str As String = dr("EDN_SLNO").ToString.Trim
                                    _genFun.RunScript(Me, "$('#" & str & "').focus();", True)
                                    valid = False
                                    Exit For
                                End If
                            End If
                            emrDynamicPageGenEntry.IccData = obj.Text
                            emrDynamicPageGenEntry.EdnSlno = dr("EDN_SLNO").ToString.Trim

                        Case "TEXTDROPDOWN"
                            obj = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            Dim edn_SlnoRow As String = dr("EDN_SLNO").ToString.Trim
                            ' Focus goes to a companion element named from the serial, so serial
                            ' 17 yields TextBoxFor_17, instead of to the control that was checked.
                            Dim textBoxId = "TextBoxFor_" & edn_SlnoRow
                            If dr("EDC_MANDATORY") = "Y" Then
                                If obj.Text = "" Then
                                    strError = dr("EDC_DESC").ToString.Trim & " Cannot be blank"
                                    _genFun.RunScript(Me, "$('#" + textBoxId + "').focus();", True)
                                    valid = False
                                    Exit For
                                End If
                            End If

                            emrDynamicPageGenEntry.IccData = obj.Text
                            emrDynamicPageGenEntry.EdnSlno = dr("EDN_SLNO").ToString.Trim

                    End Select
                End If

            Next
        End If

        If Not valid Then
            ' JavaScriptStringEncode escapes quotes and line breaks in the message, so a
            ' description containing an apostrophe cannot end the single-quoted argument early.
            _genFun.RunScript(Me, "ShowError('Error','" & System.Web.HttpUtility.JavaScriptStringEncode(strError) & "')", False)
        End If

        Return valid
    End Function

End Class
