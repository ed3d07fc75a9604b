' Turns the values entered in one dynamically generated EMR template into text lines and appends
' them to a summary field on the same page. FillUpComplaints loads the control tree for the
' requested page type and walks the rows of the given template. For each row it reads the rendered
' control by its serial number, sometimes together with a prefixed companion control. It keeps a
' line only when the value is filled in or differs from the row's stored default. Lines under a
' parent row get a " * Parent , " prefix, with special rules for the severity, duration, complaint
' and patient-education parents named in hidden fields. A few running values set by earlier rows
' are read by later rows, so row order decides what the severity and duration lines contain.
Imports System.Text
Imports System.Web.Services
Imports System.Web.Script.Services
Imports System.IO
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Imports System.Data
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core
Partial Class EMR_EMRIPDynamicPageGeneration

    ''' <summary>
    ''' Controls are held as Object and used late-bound, so each branch depends on the runtime
    ''' members of the control it finds (value, Text, Checked, SelectedValue). A control that is not
    ''' found, or lacks the member, raises an exception, which ends the whole pass at the Catch.
    ''' </summary>
    Private Sub FillUpComplaints(ByVal TemplateNo As String)
        Try
            Dim dynPage As New EMRIPDynamicPageGenerationBLL
            Dim dsviewpage As DataTable
            ' FindText holds the line being built for the current row and is cleared at the start
            ' of every row.
            Dim FindText As String = ""
            ' Unlike FindText, these running values are never reset between rows. A value captured
            ' from one row stays until a later row overwrites it, and the severity and duration
            ' parent rules below read it.
            Dim seperator As String = ""
            Dim FindMaintextValue As String = ""
            Dim textvalue As String = ""
            Dim Durat As String = ""
            Dim comp As String = ""
            Dim DuratText As String = ""
            Dim compText As String = ""
            Dim displaymsg As String = ""

            ' Request's default indexer looks through the query string, form, cookies and server
            ' variables for PageType. The full table is kept because parent rows are looked up in
            ' it further down.
            dsviewpage = dynPage.GenerateTreeForType(Request("PageType"), "")

            Dim dtfiltered As DataTable

            ' TemplateNo is quoted into the filter expression. CopyToDataTable throws when no row
            ' matches, so a template with no rows goes straight to the Catch, is logged, and
            ' appends nothing.
            dtfiltered = dsviewpage.Select(" EDN_TEMPLATESLNO = '" & TemplateNo & "' ").CopyToDataTable

            ' Every row kept by the filter has the same EDN_TEMPLATESLNO, so this distinct list
            ' holds a single value and the outer loop runs once, for TemplateNo.
            Dim renderinglist As List(Of Decimal) = (From dr As DataRow In dtfiltered.AsEnumerable Select dr.Field(Of Decimal)("EDN_TEMPLATESLNO")).Distinct.ToList

            For Each renderingval As Decimal In renderinglist
                ' The template's own control, found by its number, is the default target for
                ' appended text. It is replaced below when TemplateNo matches one of the hidden
                ' template fields.
                Dim objBuild As Object = PlsHldrDynamicContent.FindControl(renderingval)

                ' Rows are handled in the order Select returns them. That order matters, because
                ' running values captured by earlier rows feed the severity and duration lines of
                ' later rows.
                Dim RenderingRows As DataRow() = dsviewpage.Select(" EDN_TEMPLATESLNO=" & renderingval, "")
                For Each dr As DataRow In RenderingRows
                    FindText = ""
                    Dim ControlValue As Object
                    Dim ControlValue2 As Object
                    Select Case dr("EDC_CONTROLTYPE")
                        Case "TEXTAREA"
                            ControlValue = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            ' EDC_CONTROLDATA holds the row's default value. When it is present,
                            ' the text is reported only if it differs from that default with all
                            ' spaces removed. For example, "No pain" entered against a default of
                            ' "Nopain" counts as unchanged.
                            If Not IsDBNull(dr("EDC_CONTROLDATA")) Then
                                If ControlValue.value.ToString.Replace(" ", "").Trim() <> dr("EDC_CONTROLDATA").ToString.Replace(" ", "").Trim() Then
                                    FindText = dr("EDC_DESC") & ":" & ControlValue.value.ToString
                                End If
                            Else
                                ' With no default, any text that is not blank is reported.
                                If Not String.IsNullOrEmpty(ControlValue.value.ToString.Trim()) Then
                                    FindText = dr("EDC_DESC") & ":" & ControlValue.value.ToString
                                    FindMaintextValue = dr("EDC_DESC") & ":" & ControlValue.value.ToString
                                End If
                            End If
                        Case "TEXTAREASMALL"
                            Dim rational1 As String = ""
                            Dim rational2 As String = ""
                            Dim rational3 As String = ""
                            Dim rational4 As String = ""
                            Dim rational5 As String = ""
                            Dim rational6 As String = ""
                            Dim rational7 As String = ""
                            Dim rational8 As String = ""
                            Dim rational9 As String = ""

                            ControlValue = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            Dim rationalTextCheck As String = ControlValue.value.ToString
                            ' With a default present, the value is matched against nine hidden
                            ' rationale fields, and any of them left empty is skipped. Each
                            ' non-empty hidden field equal to the value adds "Desc:value" to the
                            ' line. For example, value "Mild" with only hidRationalVal2 = "Mild"
                            ' gives "Desc:Mild". A value equal to two hidden fields appears twice,
                            ' and a value equal to none gives nothing.
                            If Not IsDBNull(dr("EDC_CONTROLDATA")) Then
                                If hidRationalVal1.Value = "" Then
                                    rational1 = ""
                                ElseIf rationalTextCheck = hidRationalVal1.Value.ToString Then
                                    rational1 = dr("EDC_DESC") & ":" & ControlValue.value.ToString
                                End If
                                If hidRationalVal2.Value = "" Then
                                    rational2 = ""
                                ElseIf rationalTextCheck = hidRationalVal2.Value.ToString Then
                                    rational2 = dr("EDC_DESC") & ":" & ControlValue.value.ToString
                                End If
                                If hidRationalVal3.Value = "" Then
                                    rational3 = ""
                                ElseIf rationalTextCheck = hidRationalVal3.Value.ToString Then
                                    rational3 = dr("EDC_DESC") & ":" & ControlValue.value.ToString
                                End If
                                If hidRationalVal4.Value = "" Then
                                    rational4 = ""
                                ElseIf rationalTextCheck = hidRationalVal4.Value.ToString Then
                                    rational4 = dr("EDC_DESC") & ":" & ControlValue.value.ToString
                                End If
                                If hidRationalVal5.Value = "" Then
                                    rational5 = ""
                                ElseIf rationalTextCheck = hidRationalVal5.Value.ToString Then
                                    rational5 = dr("EDC_DESC") & ":" & ControlValue.value.ToString
                                End If
                                If hidRationalVal6.Value = "" Then
                                    rational6 = ""
                                ElseIf rationalTextCheck = hidRationalVal6.Value.ToString Then
                                    rational6 = dr("EDC_DESC") & ":" & ControlValue.value.ToString
                                End If
                                If hidRationalVal7.Value = "" Then
                                    rational7 = ""
                                ElseIf rationalTextCheck = hidRationalVal7.Value.ToString Then
                                    rational7 = dr("EDC_DESC") & ":" & ControlValue.value.ToString
                                End If
                                If hidRationalVal8.Value = "" Then
                                    rational8 = ""
                                ElseIf rationalTextCheck = hidRationalVal8.Value.ToString Then
                                    rational8 = dr("EDC_DESC") & ":" & ControlValue.value.ToString
                                End If
                                If hidRationalVal9.Value = "" Then
                                    rational9 = ""
                                ElseIf rationalTextCheck = hidRationalVal9.Value.ToString Then
                                    rational9 = dr("EDC_DESC") & ":" & ControlValue.value.ToString
                                End If

                                ' The nine parts are joined with no separator between them.
                                FindText = rational1 + rational2 + rational3 + rational4 + rational5 + rational6 + rational7 + rational8 + rational9
                            Else
                                ' Without a default, the box behaves like a plain TEXTAREA.
                                If Not String.IsNullOrEmpty(ControlValue.value.ToString.Trim()) Then
                                    FindText = dr("EDC_DESC") & ":" & ControlValue.value.ToString
                                End If
                            End If
                        Case "DBLTEXTAREA"
                            Dim setID As String = ""
                            Dim setID1 As String = ""
                            ' Two controls make up this pair: the one named by the serial number
                            ' and its companion prefixed "TextAreaFor_".
                            ControlValue = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            ControlValue2 = PlsHldrDynamicContent.FindControl("TextAreaFor_" & dr("EDN_SLNO").ToString)
                            If Not IsDBNull(dr("EDC_CONTROLDATA")) Then
                                ' The default is stored as "first>second", one half per text area.
                                ' Index 1 requires the default to contain at least one ">".
                                setID = dr("EDC_CONTROLDATA").ToString.Split(">")(0)
                                setID1 = dr("EDC_CONTROLDATA").ToString.Split(">")(1)

                                ' The two values are joined with ">" and compared to the whole
                                ' default, spaces removed. For example, with default "None>None",
                                ' first "Knee" and second "None", the joined value "Knee>None"
                                ' differs, so a line is built and only the first part, which
                                ' differs from its half, is appended: "Desc: Knee".
                                If (ControlValue.value.ToString & ">" & ControlValue2.value.ToString).ToString.Replace(" ", "").Trim.Replace(vbLf, " ") <> dr("EDC_CONTROLDATA").ToString.Replace(" ", "").Trim.Replace(vbLf, " ") Then
                                    ' The description has its spaces removed here, so "Chief
                                    ' Complaint" becomes "ChiefComplaint:".
                                    FindText = dr("EDC_DESC").ToString.Replace(" ", "").Trim.Replace(vbLf, " ") & ":"
                                    If ControlValue.value.ToString.Replace(" ", "").Trim.Replace(vbLf, " ") <> setID.Replace(" ", "").Trim.Replace(vbLf, " ") Then
                                        FindText = FindText + " " & ControlValue.value.ToString.Replace(vbLf, " ")
                                    End If
                                    If ControlValue2.value.ToString.Replace(" ", "").Trim.Replace(vbLf, " ") <> setID1.Replace(" ", "").Trim.Replace(vbLf, " ") Then
                                        FindText = FindText + " " & ControlValue2.value.ToString.Replace(vbLf, " ")
                                    End If
                                End If
                            Else
                                ' Without a default, the line is built when either box has text,
                                ' and each non-blank box is appended after the description.
                                If (Not String.IsNullOrEmpty(ControlValue.value.ToString.Trim())) Or (Not String.IsNullOrEmpty(ControlValue2.value.ToString.Trim())) Then
                                    FindText = dr("EDC_DESC") & ":"
                                    If Not String.IsNullOrEmpty(ControlValue.value.ToString.Trim()) Then
                                        FindText = FindText + " " & ControlValue.value.ToString.Trim.Replace(vbLf, " ")
                                    End If
                                    If Not String.IsNullOrEmpty(ControlValue2.value.ToString.Trim()) Then
                                        FindText = FindText + " " & ControlValue2.value.ToString.Trim.Replace(vbLf, " ")
                                    End If
                                End If
                            End If
                            ' Line feeds were already turned into spaces above, so this CRLF
                            ' replacement changes only what remains after that.
                            If Not String.IsNullOrEmpty(FindText) Then
                                FindText = FindText.Replace(vbCrLf, " ")
                            End If
                        Case "BUTTONCHECKBOX"
                            ControlValue = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            If ControlValue.Checked Then
                                FindText = "True"
                            Else
                                FindText = "False"
                            End If
                            ' The result stays the literal string "True" or "False" rather than
                            ' the description. With no default, an unchecked box gives nothing and
                            ' a checked one gives "True". With a "<T>" default, an unchecked box
                            ' still gives "False". With an "<F>" default, an unchecked box gives
                            ' nothing.
                            If Not IsDBNull(dr("EDC_CONTROLDATA")) Then
                                If dr("EDC_CONTROLDATA") = "<T>" And FindText = "True" Then
                                    FindText = "True"
                                ElseIf dr("EDC_CONTROLDATA") = "<F>" And FindText = "False" Then
                                    FindText = ""
                                End If
                            Else
                                If FindText = "False" Then
                                    FindText = ""
                                End If
                            End If

                        Case "NORMALCHECKBOX"
                            ControlValue = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            If ControlValue.Checked Then
                                FindText = "True"
                            Else
                                FindText = "False"
                            End If
                            If Not IsDBNull(dr("EDC_CONTROLDATA")) Then
                                If dr("EDC_CONTROLDATA") = "<T>" And FindText = "True" Then
                                    FindText = "True"
                                ElseIf dr("EDC_CONTROLDATA") = "<F>" And FindText = "False" Then
                                    FindText = ""
                                End If
                            Else
                                If FindText = "False" Then
                                    FindText = ""
                                End If
                            End If
                            ' After the same True/False rules, a checked box always yields its
                            ' description and an unchecked box always yields nothing, whatever the
                            ' default.
                            If Not String.IsNullOrEmpty(FindText) Then
                                If FindText <> "False" Then
                                    FindText = dr("EDC_DESC")
                                Else
                                    FindText = ""
                                End If
                            End If
                        Case "DROPDOWN"
                            ControlValue = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            If Not String.IsNullOrEmpty(ControlValue.SelectedValue) Then
                                FindText = dr("EDC_DESC") & ":" & ControlValue.SelectedValue
                                ' When this dropdown is the one named in hdnDuratPeriod, its value
                                ' is also kept in comp. The duration parent rule later pairs comp
                                ' with the number in Durat.
                                If dr("EDN_SLNO") = hdnDuratPeriod.Value Then
                                    comp = ControlValue.SelectedValue
                                End If
                            End If
                        Case "DROPDOWNLISTS"
                            ControlValue = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            ' The value is read from the posted form under the serial number
                            ' rather than from the server control. Every non-empty value here also
                            ' replaces seperator, which the severity parent rule reads.
                            If Not String.IsNullOrEmpty(Request.Form(dr("EDN_SLNO").ToString)) Then
                                seperator = Request.Form(dr("EDN_SLNO").ToString)
                                ' The duration number row named in hdnDuratNum keeps the bare
                                ' value, without a description, and stores it in Durat for the
                                ' duration line.
                                If dr("EDN_SLNO") = hdnDuratNum.Value Then
                                    FindText = Request.Form(dr("EDN_SLNO").ToString)
                                    Durat = FindText.ToString
                                Else
                                    FindText = dr("EDC_DESC") & ":" & Request.Form(dr("EDN_SLNO").ToString)
                                End If

                            End If
                        Case "DROPDOWNFREETEXT"
                            ControlValue = PlsHldrDynamicContent.FindControl("TextAreaFor_" & dr("EDN_SLNO").ToString)
                            ControlValue2 = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            ' The pair is the dropdown (serial number) and its "TextAreaFor_" text
                            ' area. A null default converts to an empty string through ToString,
                            ' so there the text is compared against "".
                            If (Not String.IsNullOrEmpty(ControlValue2.SelectedValue)) Or (Not String.IsNullOrEmpty(ControlValue.Value)) Then

                                If Not String.IsNullOrEmpty(ControlValue2.SelectedValue) Then
                                    FindText = FindText & ControlValue2.SelectedValue
                                End If
                                ' Free text is added after the selection only when it differs from
                                ' the first ">"-part of the default. For example, dropdown "Left",
                                ' text "radiating" and default ">" give "Desc:Left radiating".
                                If ControlValue.Value.ToString.Replace(" ", "").Trim.Replace(vbLf, " ") <> dr("EDC_CONTROLDATA").ToString.Split(">")(0).Replace(" ", "").Trim.Replace(vbLf, " ") Then
                                    FindText = FindText & " " & ControlValue.Value
                                End If

                                If Not String.IsNullOrEmpty(FindText) Then
                                    FindText = dr("EDC_DESC").ToString & ":" & FindText
                                End If
                            End If
                        Case "TEXTDROPDOWN"
                            ControlValue = PlsHldrDynamicContent.FindControl("TextBoxFor_" & dr("EDN_SLNO").ToString)
                            ControlValue2 = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            ' The text comes from the "TextBoxFor_" companion and is followed by
                            ' the dropdown selection. No description is prefixed, and the leading
                            ' space is trimmed before the line is appended.
                            If (Not String.IsNullOrEmpty(ControlValue2.SelectedValue)) Or (Not String.IsNullOrEmpty(ControlValue.Text)) Then

                                If ControlValue.Text.ToString.Replace(" ", "").Trim.Replace(vbLf, " ") <> dr("EDC_CONTROLDATA").ToString.Split(">")(0).Replace(" ", "").Trim.Replace(vbLf, " ") Then
                                    FindText = FindText & " " & ControlValue.Text
                                End If
                                If Not String.IsNullOrEmpty(ControlValue2.SelectedValue) Then
                                    FindText = FindText & " " & ControlValue2.SelectedValue
                                End If

                            End If
                        Case "DATETEXTBOX"
                            ControlValue = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            If (Not String.IsNullOrEmpty(ControlValue.Text)) Then
                                FindText = dr("EDC_DESC").ToString & ":" & ControlValue.Text
                            End If
                        Case "NUMBERTEXTBOX"
                            ControlValue = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            ' The check uses And, so both sides are evaluated. The number is
                            ' reported only when it is non-empty and differs from the default with
                            ' spaces removed.
                            If (Not String.IsNullOrEmpty(ControlValue.Text)) And ControlValue.Text.ToString.Replace(" ", "").Trim.Replace(vbLf, " ") <> dr("EDC_CONTROLDATA").ToString.Replace(" ", "").Trim.Replace(vbLf, " ") Then
                                FindText = dr("EDC_DESC").ToString & ":" & ControlValue.Text
                            End If
                        Case "TEXTBOX"
                            ControlValue = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            If (Not String.IsNullOrEmpty(ControlValue.Text)) And ControlValue.Text.ToString.Replace(" ", "").Trim.Replace(vbLf, " ") <> dr("EDC_CONTROLDATA").ToString.Replace(" ", "").Trim.Replace(vbLf, " ") Then
                                FindText = dr("EDC_DESC").ToString & ":" & ControlValue.Text
                                ' A changed TEXTBOX value also replaces seperator, like
                                ' DROPDOWNLISTS, for the severity parent rule.
                                seperator = ControlValue.Text
                            End If
                        Case "NUMBER"
                            ControlValue = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            If (Not String.IsNullOrEmpty(ControlValue.Text)) And ControlValue.Text.ToString.Replace(" ", "").Trim.Replace(vbLf, " ") <> dr("EDC_CONTROLDATA").ToString.Replace(" ", "").Trim.Replace(vbLf, " ") Then
                                FindText = dr("EDC_DESC").ToString & ":" & ControlValue.Text
                            End If
                        Case "OPTION"
                            ControlValue = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            If ControlValue.Checked Then
                                FindText = "True"
                            Else
                                FindText = "False"
                            End If

                            If Not IsDBNull(dr("EDC_CONTROLDATA")) Then
                                If dr("EDC_CONTROLDATA") = "<T>" And FindText = "True" Then
                                    FindText = "True"
                                ElseIf dr("EDC_CONTROLDATA") = "<F>" And FindText = "False" Then
                                    FindText = ""
                                End If
                            Else
                                If FindText = "False" Then
                                    FindText = ""
                                End If
                            End If

                            ' AndAlso converts the remaining "True" or "False" string to Boolean.
                            ' A checked option therefore yields its description and an unchecked
                            ' one yields nothing.
                            If Not String.IsNullOrEmpty(FindText) AndAlso FindText Then
                                FindText = dr("EDC_DESC")
                            Else
                                FindText = ""
                            End If
                        Case "CHECKTEXTBOX"
                            ControlValue = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            ' The checkbox is the "chkForTextBox_" companion, and the serial
                            ' number names the text control. The same default column serves both,
                            ' with the text default taken from before the first "|".
                            ControlValue2 = PlsHldrDynamicContent.FindControl("chkForTextBox_" & dr("EDN_SLNO").ToString)
                            If ControlValue2.Checked Then
                                FindText = "True"
                            Else
                                FindText = "False"
                            End If

                            If Not IsDBNull(dr("EDC_CONTROLDATA")) Then
                                If dr("EDC_CONTROLDATA") = "<T>" And FindText = "True" Then
                                    FindText = "True"
                                ElseIf dr("EDC_CONTROLDATA") = "<F>" And FindText = "False" Then
                                    FindText = ""
                                End If
                            Else
                                If FindText = "False" Then
                                    FindText = ""
                                End If
                            End If
                            ' Any non-empty check outcome becomes the description, including
                            ' "False" left by a "<T>" default on an unchecked box.
                            If Not String.IsNullOrEmpty(FindText) Then
                                FindText = dr("EDC_DESC")
                            End If
                            ' Text that differs from its default is appended as "Desc: text", even
                            ' when the check gave nothing. For example, text "3 days" gives "Desc:
                            ' 3 days".
                            If (Not String.IsNullOrEmpty(ControlValue.value)) And ControlValue.Value.ToString.Replace(" ", "").Trim.Replace(vbLf, " ") <> dr("EDC_CONTROLDATA").ToString.Split("|")(0).Replace(" ", "").Trim.Replace(vbLf, " ") Then
                                If String.IsNullOrEmpty(FindText) Then
                                    FindText = dr("EDC_DESC")
                                End If
                                FindText = FindText & ":" + " " & ControlValue.Value

                                ' The row named in hdnDuratText is kept whole in DuratText. When
                                ' set, DuratText replaces the composed duration line below.
                                If dr("EDN_SLNO") = hdnDuratText.Value Then
                                    DuratText = FindText
                                End If
                                If dr("EDN_SLNO") = hdnCompChektxt.Value Then
                                    compText = FindText
                                End If
                            End If
                        ' The logic matches CHECKTEXTBOX, except that compText is keyed to
                        ' hdnCompDetails instead of hdnCompChektxt.
                        Case "CHECKTEXTBOXSMALL"
                            ControlValue = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            ControlValue2 = PlsHldrDynamicContent.FindControl("chkForTextBox_" & dr("EDN_SLNO").ToString)
                            If ControlValue2.Checked Then
                                FindText = "True"
                            Else
                                FindText = "False"
                            End If

                            If Not IsDBNull(dr("EDC_CONTROLDATA")) Then
                                If dr("EDC_CONTROLDATA") = "<T>" And FindText = "True" Then
                                    FindText = "True"
                                ElseIf dr("EDC_CONTROLDATA") = "<F>" And FindText = "False" Then
                                    FindText = ""
                                End If
                            Else
                                If FindText = "False" Then
                                    FindText = ""
                                End If
                            End If
                            If Not String.IsNullOrEmpty(FindText) Then
                                FindText = dr("EDC_DESC")
                            End If
                            If (Not String.IsNullOrEmpty(ControlValue.value)) And ControlValue.Value.ToString.Replace(" ", "").Trim.Replace(vbLf, " ") <> dr("EDC_CONTROLDATA").ToString.Split("|")(0).Replace(" ", "").Trim.Replace(vbLf, " ") Then
                                If String.IsNullOrEmpty(FindText) Then
                                    FindText = dr("EDC_DESC")
                                End If
                                FindText = FindText & ":" + " " & ControlValue.Value

                                If dr("EDN_SLNO") = hdnDuratText.Value Then
                                    DuratText = FindText
                                End If
                                If dr("EDN_SLNO") = hdnCompDetails.Value Then
                                    compText = FindText
                                End If
                            End If

                        Case "NEWLABEL"
                            ControlValue = PlsHldrDynamicContent.FindControl(dr("EDN_SLNO").ToString)
                            ' The test is on the control object's ToString rather than on its
                            ' Text. The label's Text is also kept in textvalue, which the severity
                            ' parent rule joins with seperator.
                            If Not String.IsNullOrEmpty(ControlValue.ToString()) Then
                                FindText = ControlValue.Text
                                textvalue = ControlValue.Text
                            End If
                    End Select
                    If Not String.IsNullOrEmpty(FindText) Then
                        ' Rows without a parent keep their line unchanged. Rows with a parent get
                        ' a prefix built from the parent's description.
                        If IsDBNull(dr("EDN_PARENTSLNO")) Then
                        Else
                            Dim Splitresult As String()

                            Dim parentslno As String = dr("EDN_PARENTSLNO")
                            Dim selectedslno As String = dr("EDN_SLNO")
                            Dim Display As String = hidDivText.Value.Trim()
                            ' The parent row is looked up in the full table. If none is found,
                            ' FirstOrDefault returns Nothing, the indexing below throws, and the
                            ' Catch ends the pass.
                            Dim FindParentRows As DataRow = dsviewpage.Select("EDN_SLNO=" & parentslno, "").FirstOrDefault()

                            ' A numbered description keeps only its second "."-part. For example,
                            ' "2.Location" gives "Location", and "A.B.C" gives "B". A description
                            ' without "." is used whole.
                            Splitresult = FindParentRows("EDC_DESC").ToString.Split(".")
                            If Splitresult.Length >= 2 Then
                                displaymsg = Splitresult(1)
                            Else
                                displaymsg = FindParentRows("EDC_DESC")
                            End If

                            ' A parent whose description equals hidDivText, after trimming, gets
                            ' the standard prefix. For example, "Side:Left" under "2.Location"
                            ' becomes " * Location , Side:Left".
                            If FindParentRows("EDC_DESC").ToString = Display.ToString.Trim Then
                                FindText = " * " + displaymsg.ToString + " , " + FindText
                            ElseIf parentslno = hdnSeverity.Value And selectedslno = hdnSeverityDet.Value Then
                                FindText = " * " + displaymsg.ToString + " , " + FindText
                            ElseIf parentslno = hdnSeverity.Value Then
                                If seperator <> "" And textvalue <> "" Then
                                    FindText = " * " + displaymsg.ToString + " , " + seperator + textvalue
                                Else
                                    FindText = ""
                                End If
                            ElseIf parentslno = hdnDuration.Value Then
                                ' Each child of the duration parent that has text yields the same
                                ' composed line, " * Duration , <Durat> <comp>", or nothing until
                                ' both values exist.
                                If Durat <> "" And comp <> "" Then
                                    FindText = " * " + displaymsg.ToString + " , " + Durat + " " + comp
                                Else
                                    FindText = ""
                                End If
                                ' A captured DuratText overrides the composed duration line, and
                                ' no parent prefix is added.
                                If DuratText <> "" Then
                                    FindText = " " + DuratText
                                End If
                            ElseIf parentslno = hdnComp.Value Then
                                ' Lines under the parent named in hdnComp are never appended.
                                FindText = ""
                            ElseIf parentslno = hdnPatEducation.Value Then
                                ' Patient-education children keep their text without a parent
                                ' prefix.
                                FindText = FindText
                            Else
                                FindText = " * " + displaymsg.ToString + " , " + FindText
                            End If

                            If IsDBNull(FindParentRows("EDN_PARENTSLNO")) Then
                                parentslno = ""
                            Else
                                parentslno = FindParentRows("EDN_PARENTSLNO")
                            End If
                        End If
                    End If
                    If Not String.IsNullOrEmpty(FindText) Then
                        Dim str As New StringBuilder
                        ' Leading and trailing spaces are trimmed, so the leading space of
                        ' prefixes and TEXTDROPDOWN text is dropped. Line feeds and carriage
                        ' returns become spaces, so each row contributes exactly one line.
                        FindText = FindText.Trim.Replace(vbLf, " ")
                        FindText = FindText.Trim.Replace(vbCr, " ")

                        ' The target summary control is chosen by matching TemplateNo against the
                        ' hidden fields that hold template numbers. Each match maps to a fixed
                        ' control ID.
                        If hdnComplaint.Value = TemplateNo Then
                            objBuild = PlsHldrDynamicContent.FindControl("10004")
                        ElseIf hdnCurrentMedi.Value = TemplateNo Then
                            objBuild = PlsHldrDynamicContent.FindControl("10142")
                        ElseIf hdnPalpation.Value = TemplateNo Then
                            objBuild = PlsHldrDynamicContent.FindControl("10159")
                        ElseIf hdnJointplay.Value = TemplateNo Then
                            objBuild = PlsHldrDynamicContent.FindControl("10166")
                        ElseIf hdnROM.Value = TemplateNo Then
                            objBuild = PlsHldrDynamicContent.FindControl("10173")
                        ElseIf hdnNeuroMotor.Value = TemplateNo Then
                            objBuild = PlsHldrDynamicContent.FindControl("10199")
                        ElseIf hdnNeuroSensory.Value = TemplateNo Then
                            objBuild = PlsHldrDynamicContent.FindControl("10213")
                        ElseIf hdnNeuroReflexes.Value = TemplateNo Then
                            objBuild = PlsHldrDynamicContent.FindControl("10228")
                        ElseIf hdnSpecialTest.Value = TemplateNo Then
                            objBuild = PlsHldrDynamicContent.FindControl("10243")
                        ElseIf hdnPatientEducation.Value = TemplateNo Then
                            objBuild = PlsHldrDynamicContent.FindControl("10322")
                        End If
                        ' Existing content is kept and the new line is added after it with
                        ' AppendLine. Calling the method again therefore appends the same lines a
                        ' second time.
                        str.Append(objBuild.Value)
                        str.AppendLine(FindText)
                        objBuild.Value = str.ToString
                    End If
                Next
            Next
            ' ClearControls is requested only after every row has been handled. An exception skips
            ' it.
            RunScript("ClearControls();", True)
        Catch ex As Exception
            ' The exception is logged with the method name, message and request URL, then
            ' swallowed. Lines appended before the failure stay in their target controls.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & "Exception: " & ex.Message & " " & "Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
End Class
