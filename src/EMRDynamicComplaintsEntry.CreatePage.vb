Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Sysatro.CAS.Domain
Imports Cylaza.Sysatro.CAS.Core

Partial Class EMR_EMRIPDynamicPageGeneration

    ''' <summary>
    ''' Builds a data-driven entry form at runtime. It fetches the control tree for the page type
    ''' and decides which saved record (visit, note key and optional log entry) should prefill it.
    ''' It fills the header and hidden key fields, then turns each definition row into a server or
    ''' HTML control placed inside nested divs, and the whole tree is added to
    ''' PlsHldrDynamicContent. Request values, the hidden fields hdnOpnKey, hdnIcnSlno,
    ''' hdnLogPageCall and hdnLogSlno, and the DTO handed to the BLL together choose the saved data,
    ''' and the hidden fields rewritten here are read again on the next call. Nesting follows each
    ''' row's Level: DivMain is the open container, NewControlStack holds its ancestors, and a
    ''' container is attached to its parent only when the level falls back or the loop ends.
    ''' </summary>
    Private Function CreatePageFor(_PgType As String, Optional LoadFirstTime As Boolean = False) As Boolean

        ' Definition rows, processed in the order GenerateTreeForType returns them; placement
        ' depends on that order because each row's Level is compared with CurrentLevel and with
        ' the previous row's control type.
        Dim DtToGenerate As DataTable

        ' Values used to prefill controls; it is replaced by log data further down when a log
        ' entry was requested, so controls and header can come from different tables.
        Dim DtSaved As New DataTable
        ' Used only to test whether the current OP visit already has saved data before falling
        ' back to the patient's last entry.
        Dim DtSavedSingleUse As DataTable
        ' The patient's most recent entry, read only in the OP branch when the doctor's settings
        ' ask for previous data to be loaded.
        Dim DtLastEntry As DataTable
        Dim _IPDynamicPageGenerationBll As EMRIPDynamicPageGenerationBLL
        Dim _EMRIPDynamicPageGenerationDto As New EMRIPDynamicPageGenerationDto

        Dim DivMain As HtmlGenericControl
        Dim CurrentDiv As HtmlGenericControl
        ' Declared as Object so each Select Case branch can hold a different control type and set
        ' ID, value, Checked or SelectedValue late-bound; FirstControl is the companion text area
        ' or text box used by the two-part types.
        Dim FirstControl As Object
        ' The main control of a row; its ID is the row's EDN_SLNO, which is also the key
        ' GetSavedDataForControl looks up.
        Dim SecondControl As Object
        Dim dynamicdiv As HtmlGenericControl
        Dim StatusOfFunctions As Boolean
        ' Stays True unless prefill comes from an earlier visit; when False, saved keys are not
        ' copied into the hidden fields.
        Dim NewVisit As Boolean
        ' Level of the container currently open in DivMain; it starts at 1, so the first
        ' definition row is expected at level 1.
        Dim CurrentLevel As Integer = 1

        ' Ancestors of DivMain, innermost on top; its Count is compared with a row's Level when
        ' nesting returns to a shallower level.
        Dim NewControlStack As New Stack

        _IPDynamicPageGenerationBll = New EMRIPDynamicPageGenerationBLL
        DivMain = New HtmlGenericControl("div")

        ' The second argument is passed as an empty string; the returned table drives the whole
        ' control loop below.
        DtToGenerate = _IPDynamicPageGenerationBll.GenerateTreeForType(_PgType, "")

        ' These request values identify page type, action, doctor and patient for every BLL query
        ' that follows.
        _EMRIPDynamicPageGenerationDto.EdnType = Request("PageType")
        _EMRIPDynamicPageGenerationDto.FormAction = Request("PageAction")
        _EMRIPDynamicPageGenerationDto.DoctorCode = Request("DoCode")
        _EMRIPDynamicPageGenerationDto.PtNo = Request("PT_NO")
        DtLastEntry = New DataTable
        NewVisit = True
        DtSavedSingleUse = New DataTable
        ' IP pages are keyed by IpNo only; OP pages go through the visit resolution below, which
        ' may swap in an earlier visit.
        If Request("OPIP") = "IP" Then
            _EMRIPDynamicPageGenerationDto.IpNo = Request("IpNo")
            _EMRIPDynamicPageGenerationDto.OPIP = "IP"
        Else
            Dim objbllsettings As SettingsBLL
            Dim settingsdto As New DoctorSettingsDto
            objbllsettings = New SettingsBLL
            ' The doctor's setting decides whether an OP page may prefill from the patient's
            ' previous entry when the current visit has nothing saved.
            settingsdto = objbllsettings.GetDoctorSettings(Request("DoCode"))
            If settingsdto.LoadPrevDynData Then
                _EMRIPDynamicPageGenerationDto.VisitSlNo = Request("visitno")
                ' Checks the current visit first, passing False for the second argument; any row
                ' found means the current visit number is kept.
                DtSavedSingleUse = _IPDynamicPageGenerationBll.GetSavedPageData(_EMRIPDynamicPageGenerationDto, False, Request("Drwise"))
                If DtSavedSingleUse.Rows.Count > 0 Then
                    _EMRIPDynamicPageGenerationDto.VisitSlNo = Request("visitno")
                Else
                    ' Fallback to the patient's last entry. Example: request visit 12, last entry
                    ' visit 9 with note 45: VisitSlNo becomes 9, IcnSlno 45 and NewVisit False, so
                    ' controls show visit 9's values while the hidden keys are later cleared.
                    DtLastEntry = _IPDynamicPageGenerationBll.OPGetLastEntryForPt(Request("Pt_No"))
                    If Not IsNothing(DtLastEntry) Then
                        If DtLastEntry.Rows.Count > 0 Then
                            If Not (IsDBNull(DtLastEntry.Rows(0).Item("LastVscSlno"))) Then

                                _EMRIPDynamicPageGenerationDto.VisitSlNo = DtLastEntry.Rows(0).Item("LastVscSlno")
                                ' Only a differing visit marks the data as borrowed; if the last
                                ' entry is this very visit, NewVisit stays True and its keys are
                                ' reused.
                                If Request("VisitNo") <> DtLastEntry.Rows(0).Item("LastVscSlno") Then
                                    NewVisit = False
                                    _EMRIPDynamicPageGenerationDto.IcnSlno = DtLastEntry.Rows(0).Item("LastIcnSlNo")
                                End If
                            Else
                                ' A last entry without a visit number is treated as no previous
                                ' data.
                                _EMRIPDynamicPageGenerationDto.VisitSlNo = Request("visitno")
                            End If
                        Else
                            _EMRIPDynamicPageGenerationDto.VisitSlNo = Request("visitno")
                        End If
                    Else
                        _EMRIPDynamicPageGenerationDto.VisitSlNo = Request("visitno")
                    End If
                End If
            Else
                _EMRIPDynamicPageGenerationDto.VisitSlNo = Request("visitno")
            End If
            ' OPIP is fixed to OP for every non-IP request, whatever value the request carried.
            _EMRIPDynamicPageGenerationDto.OPIP = "OP"
        End If

        ' The hidden field carries the key written by the previous call of this method; an empty
        ' field means nothing has been saved or chosen yet, passed on as 0.
        If String.IsNullOrEmpty(hdnOpnKey.Value) Then
            _EMRIPDynamicPageGenerationDto.OpnKey = 0
        Else
            _EMRIPDynamicPageGenerationDto.OpnKey = hdnOpnKey.Value
        End If

        ' Precedence for IcnSlno: the hidden field wins; otherwise the value taken from the last
        ' entry is kept; only when both are empty does it become 0. Example: hidden empty and last
        ' entry 45 leaves 45 because neither branch runs.
        If String.IsNullOrEmpty(hdnIcnSlno.Value) And String.IsNullOrEmpty(_EMRIPDynamicPageGenerationDto.IcnSlno) Then
            _EMRIPDynamicPageGenerationDto.IcnSlno = 0
        ElseIf Not String.IsNullOrEmpty(hdnIcnSlno.Value) Then
            _EMRIPDynamicPageGenerationDto.IcnSlno = hdnIcnSlno.Value
        End If

        ' A SingleUse request always queries with True as the second argument, ignoring
        ' LoadFirstTime.
        If Not IsNothing(Request("SingleUse")) Then
            If Request("SingleUse") = "True" Then
                ' The keys from this row are copied into the hidden fields at once, but the DTO
                ' keys already set are not changed, so FillLogList below still receives the
                ' earlier values.
                DtSaved = _IPDynamicPageGenerationBll.GetSavedPageData(_EMRIPDynamicPageGenerationDto, True, Request("Drwise"))
                If Not IsNothing(DtSaved) AndAlso DtSaved.Rows.Count > 0 Then
                    If Not IsDBNull(DtSaved.Rows(0).Item("OPN_KEY")) Then
                        If NewVisit Then
                            hdnOpnKey.Value = DtSaved.Rows(0).Item("OPN_KEY")
                            hdnIcnSlno.Value = DtSaved.Rows(0).Item("ICN_SLNO")
                        End If
                    End If
                End If
            Else
                ' Any other SingleUse value, like a missing one, queries with the LoadFirstTime
                ' flag given by the caller.
                DtSaved = _IPDynamicPageGenerationBll.GetSavedPageData(_EMRIPDynamicPageGenerationDto, LoadFirstTime, Request("Drwise"))
            End If
        Else
            DtSaved = _IPDynamicPageGenerationBll.GetSavedPageData(_EMRIPDynamicPageGenerationDto, LoadFirstTime, Request("Drwise"))
        End If

        ' A Nothing result leaves the header and hidden fields exactly as the request posted them.
        If Not IsNothing(DtSaved) Then
            If DtSaved.Rows.Count > 0 Then
                ' Header fields come from the first saved row and are disabled so they are shown
                ' only.
                txt_doctorName.Value = "Dr " & DtSaved.Rows(0).Item("DOC_NAME").ToString
                txt_doctorName.Disabled = True
                If Request("OPIP") = "OP" Then
                    ' OP shows the request's VisitDate plus the current server time in 12-hour
                    ' invariant format; IP shows the stored entry date as text.
                    txt_DateTime.Value = Request("VisitDate") & " " & DateTime.Now.ToString("hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture)
                Else
                    txt_DateTime.Value = DtSaved.Rows(0).Item("ICD_ENTDATE").ToString
                End If

                txt_DateTime.Disabled = True

                ' With NewVisit the hidden fields identify the loaded record, and the OpnKey and
                ' IcnSlno steps above read them on the next call.
                If NewVisit Then
                    hdnDocCode.Value = DtSaved.Rows(0).Item("DO_CODE").ToString
                    hdnOpnKey.Value = DtSaved.Rows(0).Item("OPN_KEY").ToString
                    hdnIcnSlno.Value = DtSaved.Rows(0).Item("ICN_SLNO").ToString
                    hdnPageType.Value = DtSaved.Rows(0).Item("EDN_TYPE").ToString
                Else
                    hdnOpnKey.Value = ""
                    hdnIcnSlno.Value = ""
                    hdnPageType.Value = Request("PageType")
                End If
            Else
                ' No saved rows: keys are cleared so the next call starts with OpnKey and IcnSlno
                ' of 0.
                hdnOpnKey.Value = ""
                hdnIcnSlno.Value = ""
                hdnPageType.Value = Request("PageType")
            End If
        End If

        ' The hidden field's text is converted implicitly to Boolean, so it must hold text such as
        ' True or False. When set, DtSaved is replaced by the log entry named in hdnLogSlno, so
        ' controls show that entry while the header keeps the values filled above.
        If hdnLogPageCall.Value Then
            _EMRIPDynamicPageGenerationDto.LogSlno = hdnLogSlno.Value
            DtSaved = _IPDynamicPageGenerationBll.GetLogDataForRequestedPage(_EMRIPDynamicPageGenerationDto)
            ' Resetting the flag makes the next call go back to the regular saved data unless the
            ' client sets it again.
            hdnLogPageCall.Value = False
        End If

        ' Uses the DTO keys, which reflect the hidden fields as posted, not the values written
        ' into them earlier in this call.
        FillLogList(_EMRIPDynamicPageGenerationDto.OpnKey, _EMRIPDynamicPageGenerationDto.IcnSlno)

        ' A Nothing tree builds no controls and returns False, although the header and hidden
        ' fields have already been set.
        If Not IsNothing(DtToGenerate) Then

            For i = 0 To DtToGenerate.Rows.Count - 1 'rowloop


                ' Rows without a control type build nothing and leave CurrentLevel alone, but they
                ' still matter as the previous row in the placement tests below.
                If Not IsDBNull(DtToGenerate.Rows(i).Item("EDC_CONTROLTYPE")) Then

                    ' Reset per row so types without a companion pass a plain Object, and a type
                    ' matched by no Case passes plain objects to AddLabelForControl.
                    SecondControl = New Object()
                    FirstControl = New Object()


                    Select Case DtToGenerate.Rows(i).Item("EDC_CONTROLTYPE")


                        ' Prefill order: saved value first, then the definition's default text.
                        ' The class gets ClsTemplate for template rows; Mandatory is appended, so
                        ' a non-template mandatory row ends up with the class " Mandatory".
                        Case "TEXTAREA" ''MULTIPLE LINE CONTROL with out Label

                            SecondControl = New HtmlTextArea
                            SecondControl.ID = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            SecondControl.Attributes.Add("maxlength", "4000")
                            SecondControl.Attributes.Add("style", "width:99%;overflow:hidden;")
                            ' textAreaAdjust is a client-side script called on every key release.
                            SecondControl.Attributes.Add("onkeyup", "textAreaAdjust(this)")
                            SecondControl.Attributes.Add("runat", "server")


                            ' data-parentid carries the parent node number to the client; it is
                            ' added only when the row has a parent.
                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If

                            SecondControl.value = GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO"))

                            If String.IsNullOrEmpty(SecondControl.value) Then
                                If Not IsDBNull(DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")) Then
                                    SecondControl.value = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")
                                End If
                            End If

                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_TEMPLATESLNO")) Then
                                SecondControl.Attributes.Add("class", "ClsTemplate")
                            End If

                            If DtToGenerate.Rows(i).Item("EDC_MANDATORY") = "Y" Then
                                SecondControl.Attributes("class") += " Mandatory"
                            End If

                        ' Built the same way as TEXTAREA; any difference in layout comes from
                        ' AddLabelForControl, which receives the control type.
                        Case "TEXTAREASMALL" ''MULTIPLE LINE CONTROL WITH LABEL at top

                            SecondControl = New HtmlTextArea
                            SecondControl.ID = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            SecondControl.Attributes.Add("maxlength", "4000")
                            SecondControl.Attributes.Add("style", "width:99%;overflow:hidden;")
                            SecondControl.Attributes.Add("onkeyup", "textAreaAdjust(this)")
                            SecondControl.Attributes.Add("runat", "server")


                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If
                            SecondControl.value = GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO"))

                            If String.IsNullOrEmpty(SecondControl.value) Then
                                If Not IsDBNull(DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")) Then
                                    SecondControl.value = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")
                                End If
                            End If

                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_TEMPLATESLNO")) Then
                                SecondControl.Attributes.Add("class", "ClsTemplate")
                            End If

                            If DtToGenerate.Rows(i).Item("EDC_MANDATORY") = "Y" Then
                                SecondControl.Attributes("class") += " Mandatory"
                            End If

                        ' Two text areas side by side. Definition and saved values use the form
                        ' "left>right": SecondControl (ID EDN_SLNO) takes the part before the
                        ' first '>', FirstControl (ID prefixed TextAreaFor_) the part after it.
                        Case "DBLTEXTAREA" ''MULTIPLE LINE CONTROL TWO TEXT AREA IN ONE LINE WITH LABEL at top

                            FirstControl = New HtmlTextArea
                            SecondControl = New HtmlTextArea
                            SecondControl.id = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            FirstControl.id = "TextAreaFor_" & DtToGenerate.Rows(i).Item("EDN_SLNO")

                            SecondControl.Attributes.Add("onkeyup", "textAreaAdjust(this)")
                            FirstControl.Attributes.Add("onkeyup", "textAreaAdjust(this)")

                            SecondControl.Attributes.Add("maxlength", "500")
                            FirstControl.Attributes.Add("maxlength", "500")

                            SecondControl.Attributes.Add("style", "width:98%")
                            FirstControl.Attributes.Add("style", "width:98%")

                            ' The definition must contain '>' so that texts(1) exists. Example:
                            ' "Right>Left" gives "Right" and "Left"; any further '>' parts are
                            ' dropped.
                            Dim texts As String() = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA").ToString.Split(">")
                            SecondControl.Value = texts(0).ToString()
                            FirstControl.Value = texts(1).ToString()

                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If

                            ' A non-empty saved value overrides both defaults and is split on '>'
                            ' in the same way, so the saved value also needs a '>'.
                            If (Not String.IsNullOrEmpty(GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")))) Then
                                SecondControl.Value = GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")).Split(">")(0)
                            End If

                            If (Not String.IsNullOrEmpty(GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")))) Then
                                FirstControl.Value = GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")).Split(">")(1)
                            End If

                            ' Template rows mark both text areas; mandatory marking is not applied
                            ' to this type.
                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_TEMPLATESLNO")) Then
                                SecondControl.Attributes.Add("class", "ClsTemplate")
                                FirstControl.Attributes.Add("class", "ClsTemplate")
                            End If

                        ' Hidden checkbox, checked when the saved value is "<T>". Any other saved
                        ' value, "<F>" included, falls back to the first '|' segment of the
                        ' definition. Example: definition "<T>|x" with saved "<F>" renders
                        ' checked.
                        Case "JUMPCHECKBOX"

                            SecondControl = New HtmlInputCheckBox
                            SecondControl.ID = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            SecondControl.Attributes.Add("runat", "server")
                            SecondControl.Style.Add("display", "none")

                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If

                            If (GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")) = "<T>") Then
                                SecondControl.Checked = True
                            Else
                                Dim chkarr As String() = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA").ToString.Split("|")
                                If (chkarr(0) = "<T>") Then
                                    SecondControl.Checked = True
                                Else
                                    SecondControl.Checked = False
                                End If
                            End If

                        ' Three-way check: saved "<T>" checks, saved "<F>" unchecks, and only a
                        ' missing or other value falls back to the first '|' segment of the
                        ' definition.
                        Case "BUTTONCHECKBOX"

                            SecondControl = New HtmlInputCheckBox
                            SecondControl.id = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            SecondControl.Attributes.Add("runat", "server")

                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If

                            If (GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")) = "<T>") Then
                                SecondControl.Checked = True
                            ElseIf (GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")) = "<F>") Then
                                SecondControl.Checked = False
                            Else
                                Dim chkarr As String() = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA").ToString.Split("|")
                                If (chkarr(0) = "<T>") Then
                                    SecondControl.Checked = True
                                Else
                                    SecondControl.Checked = False
                                End If
                            End If

                        ' Same three-way check, but the default compares the whole definition text
                        ' with "<T>" rather than its first segment.
                        Case "NORMALCHECKBOX"

                            SecondControl = New HtmlInputCheckBox
                            SecondControl.id = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            SecondControl.Attributes.Add("runat", "server")
                            SecondControl.Attributes.Add("class", "ClsCheck")

                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If

                            If (GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")) = "<T>") Then
                                SecondControl.Checked = True
                            ElseIf (GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")) = "<F>") Then
                                SecondControl.Checked = False
                            Else
                                Dim chkarr As String = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA").ToString
                                If (chkarr = "<T>") Then
                                    SecondControl.Checked = True
                                Else
                                    SecondControl.Checked = False
                                End If
                            End If

                        ' List items come from the '|'-separated definition; each value is the
                        ' text with spaces turned into underscores. Example: "Mild pain|Severe"
                        ' gives values "Mild_pain" and "Severe".
                        Case "DROPDOWN"


                            SecondControl = New DropDownList
                            SecondControl.id = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            SecondControl.Attributes.Add("runat", "server")
                            SecondControl.DataTextField = "text"
                            SecondControl.DataValueField = "value"
                            Dim ListItemTable As DataTable
                            Dim listItemsArray As String()
                            Dim listitem As String
                            Dim rowlist As DataRow
                            ListItemTable = New DataTable
                            ListItemTable.Columns.Add("text")
                            ListItemTable.Columns.Add("value")
                            ' A null definition becomes an empty string through ToString, which
                            ' splits into a single empty item.
                            listItemsArray = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA").ToString.Split("|")

                            For Each listitem In listItemsArray
                                rowlist = ListItemTable.NewRow()
                                rowlist.Item("text") = listitem
                                rowlist.Item("value") = listitem.ToString().Replace(" ", "_")
                                ListItemTable.Rows.Add(rowlist)
                            Next
                            SecondControl.DataSource = ListItemTable
                            SecondControl.DataBind()
                            SecondControl.Attributes.Add("style", "width:90%;")
                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If
                            ' The saved value is matched against item values, so it has to be
                            ' stored in the underscore form.
                            SecondControl.SelectedValue = GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO"))


                        ' Same list building as DROPDOWN, with the class ClsDrop, which Mandatory
                        ' below is appended to.
                        Case "DROPDOWNLISTS"


                            SecondControl = New DropDownList()
                            SecondControl.id = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            SecondControl.Attributes.Add("runat", "server")
                            SecondControl.DataTextField = "text"
                            SecondControl.DataValueField = "value"
                            SecondControl.Attributes.Add("class", "ClsDrop")
                            SecondControl.Attributes.Add("style", "width:90%;")
                            Dim ListItemTable As DataTable
                            Dim listItemsArray As String()
                            Dim listitem As String
                            Dim rowlist As DataRow
                            ListItemTable = New DataTable
                            ListItemTable.Columns.Add("text")
                            ListItemTable.Columns.Add("value")
                            listItemsArray = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA").ToString.Split("|")
                            For Each listitem In listItemsArray
                                rowlist = ListItemTable.NewRow()
                                rowlist.Item("text") = listitem
                                rowlist.Item("value") = listitem.ToString().Replace(" ", "_")
                                ListItemTable.Rows.Add(rowlist)
                            Next
                            SecondControl.DataSource = ListItemTable
                            SecondControl.DataBind()

                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If
                            If DtToGenerate.Rows(i).Item("EDC_MANDATORY") = "Y" Then
                                SecondControl.Attributes("class") += " Mandatory"

                            End If

                            SecondControl.SelectedValue = GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO"))

                        ' Free text plus a list. The definition reads "default text>opt1|opt2",
                        ' while the saved value reads "text|selected value". Example: saved
                        ' "swelling noted|Severe" fills the text area with "swelling noted" and
                        ' selects "Severe".
                        Case "DROPDOWNFREETEXT"

                            FirstControl = New HtmlTextArea
                            SecondControl = New DropDownList
                            SecondControl.id = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            FirstControl.id = "TextAreaFor_" & DtToGenerate.Rows(i).Item("EDN_SLNO")
                            FirstControl.Attributes.Add("onkeyup", "textAreaAdjust(this)")
                            FirstControl.Attributes.Add("maxlength", "1000")

                            ' texts(0) is the default free text; texts(1), needed below, requires
                            ' a '>' in the definition.
                            Dim texts As String() = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA").ToString.Split(">")
                            FirstControl.Value = texts(0).ToString()

                            SecondControl.DataTextField = "text"
                            SecondControl.DataValueField = "value"
                            Dim ListItemTable As DataTable
                            Dim listItemsArray As String()
                            Dim listitem As String
                            Dim rowlist As DataRow
                            ListItemTable = New DataTable
                            ListItemTable.Columns.Add("text")
                            ListItemTable.Columns.Add("value")
                            listItemsArray = texts(1).ToString.Split("|")
                            For Each listitem In listItemsArray
                                rowlist = ListItemTable.NewRow()
                                rowlist.Item("text") = listitem
                                rowlist.Item("value") = listitem.ToString().Replace(" ", "_")
                                ListItemTable.Rows.Add(rowlist)
                            Next

                            SecondControl.DataSource = ListItemTable
                            SecondControl.DataBind()

                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If

                            ' Saved values split on '|', not '>': part 1 is the selected value
                            ' (underscore form), and part 0, read next, is the free text.
                            If (Not String.IsNullOrEmpty(GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")))) Then
                                SecondControl.SelectedValue = GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")).Split("|")(1)
                            End If

                            If (Not String.IsNullOrEmpty(GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")))) Then
                                FirstControl.value = GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")).Split("|")(0)
                            End If


                        ' Same layout as DROPDOWNFREETEXT with a single-line TextBox (ID prefixed
                        ' TextBoxFor_) in place of the text area; saved values again read
                        ' "text|selected value".
                        Case "TEXTDROPDOWN"

                            FirstControl = New TextBox
                            SecondControl = New DropDownList
                            FirstControl.Attributes.Add("maxlength", "1000")
                            SecondControl.id = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            FirstControl.ID = "TextBoxFor_" & DtToGenerate.Rows(i).Item("EDN_SLNO")

                            Dim texts As String() = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA").ToString.Split(">")
                            FirstControl.text = texts(0).ToString()
                            SecondControl.DataTextField = "text"
                            SecondControl.DataValueField = "value"

                            ' Only the text box gets the Mandatory class; the list is not marked.
                            If DtToGenerate.Rows(i).Item("EDC_MANDATORY") = "Y" Then
                                FirstControl.Attributes.Add("class", "Mandatory")
                            End If

                            Dim ListItemTable As DataTable
                            Dim listItemsArray As String()
                            Dim listitem As String
                            Dim rowlist As DataRow
                            ListItemTable = New DataTable
                            ListItemTable.Columns.Add("text")
                            ListItemTable.Columns.Add("value")
                            listItemsArray = texts(1).ToString.Split("|")
                            For Each listitem In listItemsArray
                                rowlist = ListItemTable.NewRow()
                                rowlist.Item("text") = listitem
                                rowlist.Item("value") = listitem.ToString().Replace(" ", "_")
                                ListItemTable.Rows.Add(rowlist)
                            Next
                            SecondControl.DataSource = ListItemTable
                            SecondControl.DataBind()
                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If


                            If (Not String.IsNullOrEmpty(GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")))) Then
                                SecondControl.SelectedValue = GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")).Split("|")(1)
                            End If


                            If (Not String.IsNullOrEmpty(GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")))) Then
                                FirstControl.text = GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")).Split("|")(0)
                            End If

                        ' Date box: data-dateformat carries a client format token, and
                        ' strdateformat is its .NET equivalent, used only to format the current
                        ' time when nothing is saved.
                        Case "DATETEXTBOX"

                            SecondControl = New TextBox
                            SecondControl.ID = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            SecondControl.Attributes.Add("class", "DateTextBox")

                            Dim strdateformat As String

                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")) Then
                                SecondControl.Attributes.Add("data-dateformat", DtToGenerate.Rows(i).Item("EDC_CONTROLDATA"))

                                ' Known tokens map one to one, e.g. "d-m-y" to "dd-MM-yy". An
                                ' unknown token falls back to full date and time, while the
                                ' attribute still carries the unknown token.
                                If (DtToGenerate.Rows(i).Item("EDC_CONTROLDATA") = "d/m/Y|h:i:s A") Then
                                    strdateformat = "dd/MM/yyyy hh:mm:ss tt"
                                ElseIf (DtToGenerate.Rows(i).Item("EDC_CONTROLDATA") = "d/m/Y") Then
                                    strdateformat = "dd/MM/yyyy"
                                ElseIf (DtToGenerate.Rows(i).Item("EDC_CONTROLDATA") = "d/m/y") Then
                                    strdateformat = "dd/MM/yy"
                                ElseIf (DtToGenerate.Rows(i).Item("EDC_CONTROLDATA") = "d-m-Y") Then
                                    strdateformat = "dd-MM-yyyy"
                                ElseIf (DtToGenerate.Rows(i).Item("EDC_CONTROLDATA") = "d-m-y") Then
                                    strdateformat = "dd-MM-yy"
                                ElseIf (DtToGenerate.Rows(i).Item("EDC_CONTROLDATA") = "h:i:s a") Then
                                    strdateformat = "hh:mm:ss tt"
                                Else
                                    strdateformat = "dd/MM/yyyy hh:mm:ss tt"
                                End If
                            Else
                                ' No definition means full date and time on both client and
                                ' server.
                                SecondControl.Attributes.Add("data-dateformat", "d/m/Y|h:i:s A")
                                strdateformat = "dd/MM/yyyy hh:mm:ss tt"
                            End If

                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If

                            ' A saved text is shown as stored; otherwise the box shows the current
                            ' server time in the chosen invariant format.
                            If (Not String.IsNullOrEmpty(GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")))) Then
                                SecondControl.text = GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO"))
                            Else
                                SecondControl.text = System.DateTime.Now.ToString(strdateformat, System.Globalization.CultureInfo.InvariantCulture)
                            End If

                            If DtToGenerate.Rows(i).Item("EDC_MANDATORY") = "Y" Then
                                ' Adding class again replaces the earlier value, so DateTextBox is
                                ' repeated together with Mandatory.
                                SecondControl.Attributes.Add("class", "DateTextBox Mandatory")
                            End If


                        ' numDotOnly is a client-side keypress filter; the class is replaced by
                        ' "NumberTextBox Mandatory" for mandatory rows, for the same reason as the
                        ' date box.
                        Case "NUMBERTEXTBOX"

                            SecondControl = New TextBox
                            SecondControl.ID = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            SecondControl.Attributes.Add("maxlength", "2000")
                            SecondControl.Attributes.Add("class", "NumberTextBox")
                            SecondControl.Attributes.Add("onkeypress", "return numDotOnly(event)")

                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If
                            SecondControl.text = GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO"))
                            If String.IsNullOrEmpty(SecondControl.text) Then
                                If Not IsDBNull(DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")) Then
                                    SecondControl.text = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")
                                End If
                            End If
                            If DtToGenerate.Rows(i).Item("EDC_MANDATORY") = "Y" Then
                                SecondControl.Attributes.Add("class", "NumberTextBox Mandatory")
                            End If

                        ' Unlike the other text types, the default is passed through
                        ' GetIntakeDrainage instead of being used as is.
                        Case "TEXTBOX"
                            SecondControl = New TextBox
                            SecondControl.ID = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            SecondControl.Attributes.Add("maxlength", "2000")

                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If
                            SecondControl.text = GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO"))
                            If String.IsNullOrEmpty(SecondControl.text) Then
                                If Not IsDBNull(DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")) Then
                                    SecondControl.text = GetIntakeDrainage(DtToGenerate.Rows(i).Item("EDC_CONTROLDATA"))
                                End If
                            End If
                            If DtToGenerate.Rows(i).Item("EDC_MANDATORY") = "Y" Then
                                SecondControl.Attributes.Add("class", "Mandatory")
                            End If

                        ' Same prefill as TEXTBOX, with a 10-character limit and the input type
                        ' set to number.
                        Case "NUMBER"
                            SecondControl = New TextBox
                            SecondControl.ID = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            SecondControl.Attributes.Add("maxlength", "10")
                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If
                            SecondControl.text = GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO"))
                            If String.IsNullOrEmpty(SecondControl.text) Then
                                If Not IsDBNull(DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")) Then
                                    SecondControl.text = GetIntakeDrainage(DtToGenerate.Rows(i).Item("EDC_CONTROLDATA"))
                                End If
                            End If
                            If DtToGenerate.Rows(i).Item("EDC_MANDATORY") = "Y" Then
                                SecondControl.Attributes.Add("class", "Mandatory")
                            End If
                            SecondControl.Attributes.Add("type", "number")


                        ' Radio button. The definition reads "group|default": part 0 is the
                        ' GroupName shared by the options, and part 1 equal to "<T>" checks it.
                        ' Example: "Severity|<T>". The definition must contain '|' so that part 1
                        ' exists.
                        Case "OPTION"
                            SecondControl = New RadioButton()
                            SecondControl.id = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            SecondControl.GroupName = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA").ToString.Split("|")(0)

                            If (DtToGenerate.Rows(i).Item("EDC_CONTROLDATA").ToString.Split("|")(1) = "<T>") Then
                                SecondControl.Checked = True
                            Else
                                SecondControl.Checked = False
                            End If

                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If


                            ' A saved "<T>" or "<F>" overrides the default; any other saved value
                            ' repeats the default test already made above.
                            If (GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")) = "<T>") Then
                                SecondControl.Checked = True
                            ElseIf (GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO")) = "<F>") Then
                                SecondControl.Checked = False
                            Else
                                Dim chkarr As String() = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA").ToString.Split("|")
                                If (chkarr(1) = "<T>") Then
                                    SecondControl.Checked = True
                                Else
                                    SecondControl.Checked = False
                                End If
                            End If

                        ' Text area with a check flag. Saved and default values read "flag|text":
                        ' the flag goes to data-chk and the text into the area. Example: "Y|no
                        ' allergy" gives data-chk "Y" and the text "no allergy"; without '|' the
                        ' whole value is text and data-chk is "N".
                        Case "CHECKTEXTBOX"

                            Dim HdnData As String
                            Dim ChkText As String

                            SecondControl = New HtmlTextArea
                            SecondControl.id = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            SecondControl.Attributes.Add("maxlength", "1500")
                            SecondControl.Attributes.Add("style", "width:80%;overflow:hidden")
                            SecondControl.Attributes.Add("onkeyup", "textAreaAdjust(this)")
                            SecondControl.Attributes.Add("runat", "server")
                            SecondControl.Attributes.Add("class", "ClsCheck")


                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If

                            Dim ChkTextValue As String = GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO"))

                            If Not String.IsNullOrEmpty(ChkTextValue) Then
                                ' Only the first two '|' segments are used, so text containing a
                                ' further '|' is cut at it.
                                If ChkTextValue.IndexOf("|") > -1 Then
                                    Dim srvHdnData As String = ChkTextValue.Split("|")(0)
                                    Dim srvChkText As String = ChkTextValue.Split("|")(1)
                                    SecondControl.Attributes.Add("data-chk", srvHdnData)
                                    SecondControl.Value = srvChkText
                                Else
                                    SecondControl.Value = ChkTextValue
                                    SecondControl.Attributes.Add("data-chk", "N")
                                End If
                            End If

                            ' Defaults apply only when nothing is saved; a null definition still
                            ' sets data-chk to "N", so the attribute is always present.
                            If String.IsNullOrEmpty(ChkTextValue) Then
                                If Not IsDBNull(DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")) Then
                                    SecondControl.Value = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")
                                    If (DtToGenerate.Rows(i).Item("EDC_CONTROLDATA").IndexOf("|") > -1) Then
                                        HdnData = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA").Split("|")(0)
                                        ChkText = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA").Split("|")(1)
                                        SecondControl.Value = ChkText
                                        SecondControl.Attributes.Add("data-chk", HdnData)
                                    Else
                                        SecondControl.Value = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")
                                        SecondControl.Attributes.Add("data-chk", "N")
                                    End If
                                Else
                                    SecondControl.Attributes.Add("data-chk", "N")
                                End If
                            End If

                        ' Same flag and text handling as CHECKTEXTBOX; only the width and top
                        ' margin differ.
                        Case "CHECKTEXTBOXSMALL"
                            Dim HdnData As String
                            Dim ChkText As String
                            SecondControl = New HtmlTextArea
                            SecondControl.id = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            SecondControl.Attributes.Add("maxlength", "1500")
                            SecondControl.Attributes.Add("style", "width:98%;overflow:hidden;margin-top:-8px;") ' to display checkbox and textarea clearly
                            SecondControl.Attributes.Add("onkeyup", "textAreaAdjust(this)")
                            SecondControl.Attributes.Add("runat", "server")
                            SecondControl.Attributes.Add("class", "ClsCheck")


                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If

                            Dim ChkTextValue As String = GetSavedDataForControl(DtSaved, DtToGenerate.Rows(i).Item("EDN_SLNO"))

                            If Not String.IsNullOrEmpty(ChkTextValue) Then
                                If ChkTextValue.IndexOf("|") > -1 Then
                                    Dim srvHdnData As String = ChkTextValue.Split("|")(0)
                                    Dim srvChkText As String = ChkTextValue.Split("|")(1)
                                    SecondControl.Attributes.Add("data-chk", srvHdnData)
                                    SecondControl.Value = srvChkText
                                Else
                                    SecondControl.Value = ChkTextValue
                                    SecondControl.Attributes.Add("data-chk", "N")
                                End If
                            End If

                            If String.IsNullOrEmpty(ChkTextValue) Then
                                If Not IsDBNull(DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")) Then
                                    SecondControl.Value = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")
                                    If (DtToGenerate.Rows(i).Item("EDC_CONTROLDATA").IndexOf("|") > -1) Then
                                        HdnData = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA").Split("|")(0)
                                        ChkText = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA").Split("|")(1)
                                        SecondControl.Value = ChkText
                                        SecondControl.Attributes.Add("data-chk", HdnData)
                                    Else
                                        SecondControl.Value = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")
                                        SecondControl.Attributes.Add("data-chk", "N")
                                    End If
                                Else
                                    SecondControl.Attributes.Add("data-chk", "N")
                                End If
                            End If

                        Case "NEWDIV"
                            'Creates a new div for newly added Div in Designer
                            CurrentDiv = New HtmlGenericControl("div")
                            CurrentDiv.Attributes.Add("class", "Clear")
                            DivMain.Controls.Add(CurrentDiv)
                            ' The current container is first closed with a Clear div, then saved
                            ' on the stack before DivMain is replaced by the new section.
                            NewControlStack.Push(DivMain)
                            Dim strDivDesc As String = ""

                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                ' CreateNewDiv receives True only for sections that have a parent
                                ' row.
                                DivMain = CreateNewDiv(DtToGenerate.Rows(i).Item("EDC_DESC"), DtToGenerate.Rows(i).Item("EDN_SLNO"), strDivDesc, True)
                            Else
                                DivMain = CreateNewDiv(DtToGenerate.Rows(i).Item("EDC_DESC"), DtToGenerate.Rows(i).Item("EDN_SLNO"), strDivDesc, False)
                            End If

                            ' The control-type test always holds here, because the row passed the
                            ' null check above. At the same or a deeper level the new div stays
                            ' open in DivMain and placement is skipped; it is attached to its
                            ' parent later through the stack.
                            If (CurrentLevel <= Convert.ToInt32(DtToGenerate.Rows(i).Item("Level")) And (Not IsDBNull(DtToGenerate.Rows(i).Item("EDC_CONTROLTYPE")))) Then

                                CurrentLevel = Convert.ToInt32(DtToGenerate.Rows(i).Item("Level"))
                                Continue For

                            Else

                                ' A shallower NEWDIV is marked here and falls through to the
                                ' shallower-level branch below, which closes the deeper containers
                                ' without adding a label or changing CurrentLevel. Example:
                                ' CurrentLevel 2 and NEWDIV at level 1: the old level-2 div is
                                ' folded into its parent, and the new div then takes level-2
                                ' children directly.
                                If (DtToGenerate.Rows(i).Item("EDC_MANDATORY") = "Y") Then
                                    DivMain.Attributes("class") &= " Mandatory"
                                End If

                            End If

                        ' The button's ID is written as an HTML attribute prefixed btn_, not as a
                        ' server ID; data-templateid carries the row's template number to the
                        ' client.
                        Case "NEWBUTTON"
                            SecondControl = New HtmlInputButton
                            SecondControl.Attributes.Add("style", "width:80px;float:right;height:30px;")

                            SecondControl.Attributes.Add("class", "NewButton")
                            SecondControl.Attributes.Add("data-templateid", DtToGenerate.Rows(i).Item("EDN_TEMPLATESLNO"))
                            SecondControl.Attributes.Add("ID", "btn_" & DtToGenerate.Rows(i).Item("EDN_SLNO"))
                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If
                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")) Then
                                SecondControl.value = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")
                            End If

                        ' Plain label whose text is the definition's data; NEWLABEL and FULLABEL
                        ' build the same control and differ only through AddLabelForControl.
                        Case "NEWLABEL"
                            SecondControl = New Label
                            SecondControl.Attributes.Add("runat", "server")
                            SecondControl.Attributes.Add("style", "color:black;")
                            SecondControl.ID = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If
                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")) Then
                                SecondControl.text = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")
                            End If

                        Case "FULLABEL"
                            SecondControl = New Label
                            SecondControl.Attributes.Add("runat", "server")
                            SecondControl.Attributes.Add("style", "color:black;")
                            SecondControl.ID = DtToGenerate.Rows(i).Item("EDN_SLNO")
                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDN_PARENTSLNO")) Then
                                SecondControl.Attributes.Add("data-parentid", DtToGenerate.Rows(i).Item("EDN_PARENTSLNO"))
                            End If
                            If Not IsDBNull(DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")) Then
                                SecondControl.text = DtToGenerate.Rows(i).Item("EDC_CONTROLDATA")
                            End If

                    End Select

                    ' Same level: the wrapped control goes into the open container.
                    If CurrentLevel = Convert.ToInt32(DtToGenerate.Rows(i).Item("Level")) Then
                        DivMain.Controls.Add(AddLabelForControl(DtToGenerate.Rows(i).Item("EDC_DESC"), SecondControl, DtToGenerate.Rows(i).Item("EDC_CONTROLTYPE"), FirstControl, DtToGenerate.Rows(i).Item("EDN_SLNO")))
                        CurrentLevel = Convert.ToInt32(DtToGenerate.Rows(i).Item("Level"))
                    ElseIf CurrentLevel < Convert.ToInt32(DtToGenerate.Rows(i).Item("Level")) And IsDBNull(DtToGenerate.Rows(i - 1).Item("EDC_CONTROLTYPE")) Then
                        DivMain.Controls.Add(AddLabelForControl(DtToGenerate.Rows(i).Item("EDC_DESC"), SecondControl, DtToGenerate.Rows(i).Item("EDC_CONTROLTYPE"), FirstControl, DtToGenerate.Rows(i).Item("EDN_SLNO")))
                        CurrentLevel = Convert.ToInt32(DtToGenerate.Rows(i).Item("Level"))
                    ElseIf CurrentLevel < Convert.ToInt32(DtToGenerate.Rows(i).Item("Level")) And (Not IsDBNull(DtToGenerate.Rows(i - 1).Item("EDC_CONTROLTYPE"))) Then ' Added on 09/11/2015 for creating new Div and adding controls in new Div
                        Dim divdesc As String
                        Dim outerDivMain As HtmlGenericControl
                        divdesc = ""
                        If (DtToGenerate.Rows(i - 1).Item("EDC_CONTROLTYPE") <> "NEWDIV") Then
                            outerDivMain = New HtmlGenericControl("div")
                            outerDivMain.Attributes.Add("class", "Clear")
                            DivMain.Controls.Add(outerDivMain)
                            NewControlStack.Push(DivMain)
                            'end of creation of newdiv
                            'creates NewDiv for controls to be added to new Div 
                            DivMain = CreateNewDiv(DtToGenerate.Rows(i - 1).Item("EDC_DESC"), DtToGenerate.Rows(i - 1).Item("EDN_SLNO"), divdesc, False)
                        End If
                        ' These placement paths pass an empty string as the last argument, where
                        ' the same-level paths pass EDN_SLNO.
                        DivMain.Controls.Add(AddLabelForControl(DtToGenerate.Rows(i).Item("EDC_DESC"), SecondControl, DtToGenerate.Rows(i).Item("EDC_CONTROLTYPE"), FirstControl, ""))
                        CurrentLevel = Convert.ToInt32(DtToGenerate.Rows(i).Item("Level"))

                    ElseIf CurrentLevel > Convert.ToInt32(DtToGenerate.Rows(i).Item("Level")) And (Not IsDBNull(DtToGenerate.Rows(i).Item("EDC_CONTROLTYPE"))) Then

                        If DtToGenerate.Rows(i).Item("EDC_CONTROLTYPE") <> "NEWDIV" Then
                            NewControlStack.Push(DivMain)
                        End If
                        Dim innerdivmain As HtmlGenericControl
                        Dim NewDIVCurr As HtmlGenericControl

                        Dim LocalCount As Integer
                        LocalCount = NewControlStack.Count
                        ' Folds the top container into the one below until the stack count reaches
                        ' the row's level. Example: count 3, Level 1: two folds, leaving one
                        ' container on the stack.
                        Do While (LocalCount > Convert.ToInt32(DtToGenerate.Rows(i).Item("Level")))
                            NewDIVCurr = NewControlStack.Pop()
                            innerdivmain = NewControlStack.Pop()
                            innerdivmain.Controls.Add(NewDIVCurr)
                            NewControlStack.Push(innerdivmain)
                            LocalCount = NewControlStack.Count
                        Loop
                        If DtToGenerate.Rows(i).Item("EDC_CONTROLTYPE") <> "NEWDIV" Then

                            ' The container left on top is reopened as DivMain, so the row lands
                            ' one level up, and later rows at that level continue there.
                            dynamicdiv = NewControlStack.Pop
                            dynamicdiv.Controls.Add(AddLabelForControl(DtToGenerate.Rows(i).Item("EDC_DESC"), SecondControl, DtToGenerate.Rows(i).Item("EDC_CONTROLTYPE"), FirstControl, ""))
                            DivMain = dynamicdiv
                            CurrentLevel = Convert.ToInt32(DtToGenerate.Rows(i).Item("Level"))
                        End If

                    End If

                End If

            Next

            ' After the last row the open container is pushed and every pair is folded, so all
            ' pending divs end up nested under one root.
            NewControlStack.Push(DivMain)
            Dim CrtDiv, ParentDiv As HtmlGenericControl
            Do While NewControlStack.Count > 1
                CrtDiv = NewControlStack.Pop()
                ParentDiv = NewControlStack.Pop()
                ParentDiv.Controls.Add(CrtDiv)
                NewControlStack.Push(ParentDiv)
            Loop

            ' The single remaining root holds the whole generated form.
            PlsHldrDynamicContent.Controls.Add(NewControlStack.Pop)

            ' Template previews ask the client to run AdjustHeight after rendering.
            If Request("Template") = "Y" Then ' for template pages to clear in case div tag is present on page preview from template
                _genFun.RunScript(Me, "AdjustHeight();", True)
            End If
            ' True only when a tree table was returned, even if it had no rows.
            StatusOfFunctions = True
        Else
            StatusOfFunctions = False
        End If

        Return StatusOfFunctions


    End Function

End Class
