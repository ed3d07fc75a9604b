' Wraps one already-built form control in layout markup and returns it. Given a caption and a
' control, it builds a one-row HtmlTable that places the caption and the control side by side,
' then puts that table inside a div. A control-type string picks the layout branch. Each branch
' sets cell widths, CSS classes and float styles, so that fixed-width wrappers can line up several
' to a row. Some branches add a generated companion, such as a checkbox whose starting state comes
' from the control's data-chk attribute. The controls are passed as Object and used late bound, so
' each must expose the members its branch touches (ID, Attributes, Checked).
Imports System
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.HtmlControls.HtmlGenericControl
Imports DatamateFx40.Mediware.CAS.Domain
Imports DatamateFx40.Mediware.CAS.Core
Imports System.Web.Services
Imports System.Convert
Partial Class EMR_EMRIPDynamicPageGeneration

#Region "AddLabelForControl"
    ''' <summary>
    ''' LblName is the caption text and _htmlObj is the main control. _ControlType selects the
    ''' layout. _HtmlAltObj is read only by DROPDOWNFREETEXT, TEXTDROPDOWN and DBLTEXTAREA, so other
    ''' callers may pass anything for it. lblid is used only as the target of a label's for
    ''' attribute in CHECKTEXTBOX, CHECKTEXTBOXSMALL, NORMALCHECKBOX, NEWLABEL and OPTION. Any type
    ''' string no case matches, including an empty one, falls to Case Else. The result is returned
    ''' as Object and is a div on success.
    ''' </summary>
    Private Function AddLabelForControl(ByVal LblName As String, ByVal _htmlObj As Object, ByVal _ControlType As String, ByVal _HtmlAltObj As Object, Optional ByVal lblid As String = "") As Object
        ' Any exception inside a branch is caught below and turns into an empty table. Examples
        ' are a late-bound member missing on _htmlObj, or Nothing passed as _HtmlAltObj to a
        ' branch that uses it.
        Try
            Dim _TableCtrl As New HtmlTable
            Dim _TR As New HtmlTableRow
            ' This first cell is used as-is only by NORMALCHECKBOX and NEWLABEL. Every other
            ' branch replaces _TD before adding it to the row, so this instance is then discarded.
            Dim _TD As New HtmlTableCell
            Select Case _ControlType
                ' The control and a caption span are nested inside one label element, so clicking
                ' the caption toggles the checkbox.
                Case "JUMPCHECKBOX" ''''USED FOR FOLLOW UP SCREEN
                    Dim _Div As New HtmlGenericControl("div")
                    _Div.Attributes.Add("class", "ck-button")

                    Dim _Label As New HtmlGenericControl("Label")

                    Dim _lblspan As New HtmlGenericControl("span")

                    _lblspan.InnerText = LblName
                    ' The control goes in first, so the box renders before the caption text inside
                    ' the label.
                    _Label.Controls.Add(_htmlObj)
                    _Label.Controls.Add(_lblspan)
                    _Div.Controls.Add(_Label)

                    ' This class is provisional: the checked-state test below sets the class key
                    ' again, and its value is the one that stays.
                    _TableCtrl.Attributes.Add("class", "JumpCheckBox")
                    _TD = New HtmlTableCell
                    _TD.Controls.Add(_Div)
                    _TR.Controls.Add(_TD)

                    ' An empty second cell keeps the two-cell row shape that the other layouts
                    ' use.
                    _TD = New HtmlTableCell
                    _TR.Controls.Add(_TD)

                    _TableCtrl.Controls.Add(_TR)
                    ' This is a late-bound read of Checked, so _htmlObj must be a checkbox-like
                    ' control. If it lacks the property, the exception sends the method to the
                    ' Catch and it returns an empty table. For example, a checked box gives
                    ' JumpCheckBox and an unchecked one gives JumpUnCheckBox.
                    If _htmlObj.checked = True Then
                        _TableCtrl.Attributes.Add("class", "JumpCheckBox")
                    Else
                        _TableCtrl.Attributes.Add("class", "JumpUnCheckBox")
                    End If

                    ' The outer DivForJumpBox div is the object handed back, with the table inside
                    ' it.
                    Dim _DivNew As New HtmlGenericControl("div")
                    _DivNew.Attributes.Add("class", "DivForJumpBox")
                    _DivNew.Controls.Add(_TableCtrl)
                    Return _DivNew
                ' This uses the same label-and-span nesting as JUMPCHECKBOX, but with class
                ' ck-buttonBox, a 20% first cell and no checked-state class.
                Case "BUTTONCHECKBOX" ''''''''USED FOR DOCTOR REVIEW SCREEN For Node Sumary button
                    Dim _Div As New HtmlGenericControl("div")
                    _Div.Attributes.Add("class", "ck-buttonBox")
                    Dim _Label As New HtmlGenericControl("Label")
                    Dim _lblspan As New HtmlGenericControl("span")

                    _lblspan.InnerText = LblName
                    _Label.Controls.Add(_htmlObj)
                    _Label.Controls.Add(_lblspan)
                    _Div.Controls.Add(_Label)
                    _TableCtrl.Attributes.Add("width", "100%")
                    _TD = New HtmlTableCell
                    _TD.Attributes.Add("style", "width:20%")
                    _TD.Controls.Add(_Div)
                    _TR.Controls.Add(_TD)
                    _TD = New HtmlTableCell
                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)

                    Dim _DivNew As New HtmlGenericControl("div")

                    ' The class value holds two space-separated class names; the doubled space
                    ' does not change how the list is read.
                    _TableCtrl.Attributes.Add("Class", "LGBorder  ControlLabel")
                    _DivNew.Controls.Add(_TableCtrl)


                    Return _DivNew
                ' LblName is not shown here. The 100px empty first cell indents the control to
                ' where other layouts put it after a caption.
                Case "NEWDIV"
                    _TableCtrl.Attributes.Add("width", "100%")
                    _TD = New HtmlTableCell
                    _TD.Attributes.Add("style", "width:100px;")
                    _TR.Controls.Add(_TD)
                    _TD = New HtmlTableCell
                    _TD.Controls.Add(_htmlObj)
                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)

                    Dim _DivNew As New HtmlGenericControl("div")
                    _TableCtrl.Attributes.Add("Class", "LGBorder  ControlLabel")
                    _DivNew.Controls.Add(_TableCtrl)
                    Return _DivNew
                ' A server CheckBox is generated and placed in the caption cell, in front of the
                ' label, with the control in the second cell.
                Case "CHECKTEXTBOX"
                    _TableCtrl.Attributes.Add("width", "100%")
                    _TD = New HtmlTableCell
                    Dim _chk As New CheckBox
                    ' The checkbox ID comes from the control's ID. For example, a control ID of
                    ' txtCough gives chkForTextBox_txtCough, which pairs the box with its text
                    ' control.
                    _chk.ID = "chkForTextBox_" & _htmlObj.ID
                    _chk.Attributes.Add("class", "checktextbox")
                    _chk.Attributes.Add("style", "margin-right:5px")
                    ' Appending to the class set on the line above leaves the value as
                    ' "checktextbox ClsCheck".
                    _chk.Attributes("class") &= " ClsCheck"
                    Dim value = _htmlObj.Attributes("data-chk")
                    ' Only the exact string "Y" checks the box. A missing attribute yields
                    ' Nothing, which is not equal to "Y", so the box starts unchecked; so do
                    ' values such as "y" or "Yes".
                    If _htmlObj.Attributes("data-chk") = "Y" Then
                        _chk.Checked = True
                    Else
                        _chk.Checked = False
                    End If

                    _TD.Controls.Add(_chk)

                    Dim _lblNew As New HtmlGenericControl("label")

                    _lblNew.InnerText = LblName
                    ' The for target is built from lblid, not from the control's ID. Clicking the
                    ' caption reaches the generated checkbox only when the caller passes the same
                    ' ID the checkbox got. For example, lblid txtCough targets
                    ' chkForTextBox_txtCough.
                    _lblNew.Attributes.Add("for", "chkForTextBox_" & lblid)
                    _TD.Controls.Add(_lblNew)
                    ' The caption cell takes 16% of the full-width table, and the control cell
                    ' gets the rest.
                    _TD.Attributes.Add("style", "width:16%;padding-left:6px;")
                    _TR.Controls.Add(_TD)
                    _TD = New HtmlTableCell
                    _TD.Controls.Add(_htmlObj)
                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)

                    Dim _DivCheckText As New HtmlGenericControl("div")
                    _DivCheckText.Attributes.Add("style", "width:100%;")
                    _TableCtrl.Attributes.Add("Class", "LGBorder  ControlLabel")

                    _DivCheckText.Controls.Add(_TableCtrl)
                    Return _DivCheckText
                ' This pairs a checkbox with the control the same way as CHECKTEXTBOX, but in a
                ' half-width floated wrapper without the LGBorder class.
                Case "CHECKTEXTBOXSMALL"
                    _TableCtrl.Attributes.Add("width", "100%")
                    _TD = New HtmlTableCell
                    Dim _chk As New CheckBox
                    _chk.ID = "chkForTextBox_" & _htmlObj.ID
                    _chk.Attributes.Add("class", "checktextbox ClsCheck")
                    _chk.Attributes.Add("style", "margin-right:6px")
                    ' For a CheckBox, Attributes render on its wrapping span while InputAttributes
                    ' render on the input element itself. This line puts the classes on the input
                    ' as well.
                    _chk.InputAttributes("class") = "checktextbox ClsCheck"
                    Dim value = _htmlObj.Attributes("data-chk")
                    If _htmlObj.Attributes("data-chk") = "Y" Then
                        _chk.Checked = True
                    Else
                        _chk.Checked = False
                    End If
                    _TD.Controls.Add(_chk)

                    Dim _lblNew As New HtmlGenericControl("label")

                    _lblNew.InnerText = LblName
                    _lblNew.Attributes.Add("for", "chkForTextBox_" & lblid)
                    _TD.Controls.Add(_lblNew)
                    _TD.Attributes.Add("style", "width:16%;padding-left:12px;padding-bottom:13px;")
                    _TD.Attributes.Add("Class", "ClsColumn")

                    _TR.Controls.Add(_TD)
                    _TD = New HtmlTableCell
                    _TD.Controls.Add(_htmlObj)
                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)

                    Dim _DivCheckText As New HtmlGenericControl("div")
                    ' A 50% left-floated wrapper lets two of these sit on one line, and a third
                    ' wraps.
                    _DivCheckText.Attributes.Add("style", "width:50%;")
                    _DivCheckText.Style.Add("float", "left")
                    _DivCheckText.Attributes.Add("Class", "ClsTextDiv")
                    _TableCtrl.Attributes.Add("Class", "ControlLabel")

                    _DivCheckText.Controls.Add(_TableCtrl)


                    Return _DivCheckText
                ' The main control and the alternate control each sit in their own left-floated,
                ' relatively positioned div inside one cell after a 16% caption cell.
                Case "DROPDOWNFREETEXT"
                    _TableCtrl.Attributes.Add("width", "100%")
                    _TD = New HtmlTableCell
                    _TD.InnerText = LblName
                    _TD.Attributes.Add("style", "width:16%")
                    _TR.Controls.Add(_TD)
                    _TD = New HtmlTableCell

                    Dim _Divdropdown As New HtmlGenericControl("div")
                    _Divdropdown.Style.Add("float", "left")
                    _Divdropdown.Style.Add("position", "relative")

                    _Divdropdown.Controls.Add(_htmlObj)
                    _TD.Controls.Add(_Divdropdown)

                    _Divdropdown = New HtmlGenericControl("div")
                    _Divdropdown.Style.Add("float", "left")
                    _Divdropdown.Style.Add("position", "relative")
                    ' The left margin separates the alternate control from the main control to its
                    ' left.
                    _HtmlAltObj.Attributes.Add("Style", "margin-left:10px")
                    _Divdropdown.Controls.Add(_HtmlAltObj)
                    _TD.Controls.Add(_Divdropdown)

                    ' This third floated div is added with no content.
                    _Divdropdown = New HtmlGenericControl("div")
                    _Divdropdown.Style.Add("float", "left")
                    _Divdropdown.Style.Add("position", "relative")
                    _TD.Controls.Add(_Divdropdown)
                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)

                    Dim _DivtextDropDown As New HtmlGenericControl("div")
                    _TableCtrl.Attributes.Add("Class", "LGBorder  ControlLabel")
                    _DivtextDropDown.Controls.Add(_TableCtrl)
                    Return _DivtextDropDown
                ' This layout puts the alternate control first and the main control after it in
                ' the same cell, which is the reverse of DROPDOWNFREETEXT.
                Case "TEXTDROPDOWN"
                    _TableCtrl.Attributes.Add("width", "100%")
                    _TD = New HtmlTableCell
                    _TD.InnerText = LblName
                    _TD.Attributes.Add("style", "width:18%")
                    _TR.Controls.Add(_TD)
                    _TD = New HtmlTableCell
                    _TD.Controls.Add(_HtmlAltObj)
                    ' The margin goes on the main control here because it is the second one in the
                    ' cell.
                    _htmlObj.Attributes.Add("Style", "margin-left:10px")
                    _TD.Controls.Add(_htmlObj)
                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)

                    Dim _DivtextDropDown As New HtmlGenericControl("div")
                    _TableCtrl.Attributes.Add("Class", "LGBorder  ControlLabel")
                    _DivtextDropDown.Controls.Add(_TableCtrl)
                    Return _DivtextDropDown
                ' The caption cell takes 16%, and the control fills the rest of a full-width
                ' wrapper.
                Case "TEXTAREA" 'only in dynamicpage
                    _TableCtrl.Attributes.Add("width", "100%")
                    _TD = New HtmlTableCell
                    _TD.InnerText = LblName
                    _TD.Attributes.Add("style", "width:16%;")
                    _TR.Controls.Add(_TD)
                    _TD = New HtmlTableCell
                    _TD.Controls.Add(_htmlObj)
                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)

                    Dim _DivtextArea As New HtmlGenericControl("div")
                    _DivtextArea.Attributes.Add("style", "width:100%;")
                    _TableCtrl.Attributes.Add("Class", "LGBorder  ControlLabel")
                    ' The ID is a fixed literal rather than one derived from the control, so every
                    ' TEXTAREA wrapper table carries the same value.
                    _TableCtrl.Attributes.Add("ID", "tbltxtarea")
                    _DivtextArea.Controls.Add(_TableCtrl)
                    Return _DivtextArea
                ' The caption cell is only 4% wide and the control cell 55%. The wrapper floats
                ' left at 34% wide with 70px of left padding.
                Case "TEXTAREASMALL" 'only in Doctorreview
                    _TableCtrl.Attributes.Add("width", "100%")
                    _TD = New HtmlTableCell
                    _TD.InnerText = LblName
                    _TD.Attributes.Add("style", "width:4%;")
                    _TR.Controls.Add(_TD)
                    _TD = New HtmlTableCell
                    _TD.Controls.Add(_htmlObj)
                    _TD.Attributes.Add("style", "width:55%;")
                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)

                    Dim _DivtextArea As New HtmlGenericControl("div")
                    _DivtextArea.Attributes.Add("style", "float:left;width:34%;padding-left:70px;")
                    _DivtextArea.Attributes.Add("Class", "ClsSmallText")
                    _TableCtrl.Attributes.Add("Class", "ControlLabel")
                    ' Unlike TEXTAREA, the ID here is derived from the control. For example,
                    ' txtNotes gives divSmallTxtArea_txtNotes, although it is set on the table,
                    ' not on the div.
                    _TableCtrl.Attributes.Add("ID", "divSmallTxtArea_" & _htmlObj.ID)
                    _DivtextArea.Controls.Add(_TableCtrl)
                    Return _DivtextArea
                ' After a 20% caption cell, the main control fills the left half of the cell and
                ' the alternate control the right half, each in a 50% floated div.
                Case "DBLTEXTAREA" 'only in dynamicpage
                    _TableCtrl.Attributes.Add("width", "100%")
                    _TD = New HtmlTableCell
                    _TD.InnerText = LblName
                    _TD.Attributes.Add("style", "width:20%")
                    _TR.Controls.Add(_TD)
                    _TD = New HtmlTableCell
                    Dim _Div As New HtmlGenericControl("div")
                    _Div.Style.Add("float", "left")
                    _Div.Style.Add("width", "50%")
                    _Div.Style.Add("position", "relative")
                    _Div.Controls.Add(_htmlObj)
                    _TD.Controls.Add(_Div)

                    _Div = New HtmlGenericControl("div")
                    _Div.Style.Add("float", "right")
                    _Div.Style.Add("width", "50%")
                    _Div.Style.Add("position", "relative")
                    _Div.Controls.Add(_HtmlAltObj)
                    _TD.Controls.Add(_Div)

                    _Div = New HtmlGenericControl("div")
                    _Div.Style.Add("float", "left")
                    _Div.Style.Add("position", "relative")
                    _TD.Controls.Add(_Div)
                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)

                    Dim _Div1 As New HtmlGenericControl("div")
                    _Div1.Attributes.Add("style", "width:100%;")
                    _TableCtrl.Attributes.Add("Class", "LGBorder  ControlLabel")
                    _Div1.Controls.Add(_TableCtrl)
                    Return _Div1
                ' The caption label goes into the first cell created at the top of the method.
                ' Both cells float right, and the small left-floated ClsAdjust wrapper lets
                ' several checkboxes flow along a line.
                Case "NORMALCHECKBOX" 'only in subhead  Smoking 
                    Dim _DivNormalCheckBox As New HtmlGenericControl("div")
                    _TableCtrl.Attributes.Add("width", "100%")
                    _DivNormalCheckBox.Style.Add("float", "left")
                    _DivNormalCheckBox.Style.Add("width", "auto")
                    Dim _lblNormal As New HtmlGenericControl("label")
                    _lblNormal.InnerText = LblName
                    ' The label's for attribute is lblid, so clicking the caption toggles the
                    ' control only when lblid matches the control's rendered id.
                    _lblNormal.Attributes.Add("for", lblid)
                    _TD.Controls.Add(_lblNormal)
                    _TD.Attributes.Add("style", "float:right;padding-left:2px;")
                    _TR.Controls.Add(_TD)
                    _TD = New HtmlTableCell
                    _TD.Controls.Add(_htmlObj)

                    _TD.Attributes.Add("style", "float:right;padding-bottom:23px;padding-right:10px;")
                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)

                    Dim _DivText As New HtmlGenericControl("div")
                    _DivText.Attributes.Add("style", "float:left")
                    _DivText.Attributes.Add("Class", "ClsAdjust")
                    _TableCtrl.Attributes.Add("Class", "ControlLabel")
                    _DivText.Controls.Add(_TableCtrl)

                    Return _DivText
                ' The caption cell is a fixed 85px. The 33.30% floated wrapper fits three
                ' dropdowns on a line (3 × 33.30 = 99.9%), and a fourth wraps.
                Case "DROPDOWN"
                    _TableCtrl.Attributes.Add("width", "100%")
                    Dim _DivtextDropDown As New HtmlGenericControl("div")
                    _DivtextDropDown.Style.Add("float", "left")
                    _DivtextDropDown.Style.Add("width", "33%")
                    _TD = New HtmlTableCell
                    _TD.InnerText = LblName
                    _TD.Attributes.Add("style", "width:85px")
                    _TR.Controls.Add(_TD)
                    _TD = New HtmlTableCell
                    _TD.Controls.Add(_htmlObj)
                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)
                    Dim _Div As New HtmlGenericControl("div")

                    _Div.Attributes.Add("style", "width:33.30%; float:left;")

                    _TableCtrl.Attributes.Add("Class", "ControlLabel")
                    _Div.Controls.Add(_TableCtrl)
                    Return _Div
                ' This works like DROPDOWN but with a 29% wrapper, so three take 87% of the line.
                ' The caption cell and wrapper also get the clsFormat and clsAlign classes.
                Case "DROPDOWNLISTS" 'only in OBGYN Screen
                    _TableCtrl.Attributes.Add("width", "100%")
                    Dim _DivtextDropDown As New HtmlGenericControl("div")
                    _DivtextDropDown.Style.Add("float", "left")
                    _DivtextDropDown.Style.Add("width", "33%")
                    _TD = New HtmlTableCell
                    _TD.InnerText = LblName
                    _TD.Attributes.Add("style", "width:85px")
                    _TD.Attributes.Add("Class", "clsFormat")
                    _TR.Controls.Add(_TD)
                    _TD = New HtmlTableCell
                    _TD.Controls.Add(_htmlObj)
                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)
                    Dim _Div As New HtmlGenericControl("div")

                    _Div.Attributes.Add("style", "width:29%; float:left;")
                    _Div.Attributes.Add("Class", "clsAlign")
                    _TableCtrl.Attributes.Add("Class", "ControlLabel")
                    _Div.Controls.Add(_TableCtrl)
                    Return _Div
                ' LblName is not used in this branch. The full-width wrapper gets class
                ' ClsBtnAlign and the bordered table classes.
                Case "NEWBUTTON" 'only in doctorreview screen new Button added
                    Dim _Button As New Button
                    _Button.ID = "btn_" & _htmlObj.ID
                    _TableCtrl.Attributes.Add("width", "100%")
                    _TD = New HtmlTableCell
                    _TD.Controls.Add(_Button)
                    _TD = New HtmlTableCell
                    _TD.Controls.Add(_htmlObj)
                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)
                    Dim _Div As New HtmlGenericControl("div")
                    _Div.Attributes.Add("style", "width:100%;")
                    _Div.Attributes.Add("Class", "ClsBtnAlign")
                    _TableCtrl.Attributes.Add("Class", "LGBorder  ControlLabel")
                    _Div.Controls.Add(_TableCtrl)
                    Return _Div
                ' The caption label is placed in the first cell created at the top of the method,
                ' with class ClsLabelText and its for attribute pointing at lblid.
                Case "NEWLABEL"
                    Dim _Lbl As New Label
                    _Lbl.ID = "lbl" & _htmlObj.ID
                    _TableCtrl.Attributes.Add("width", "100%")

                    Dim _Div As New HtmlGenericControl("div")
                    Dim _lbl2 As New HtmlGenericControl("label")
                    _lbl2.InnerText = LblName
                    _lbl2.Attributes.Add("for", lblid)
                    _TD.Controls.Add(_lbl2)
                    _lbl2.Attributes.Add("Class", "ClsLabelText")
                    _TR.Controls.Add(_TD)
                    _TD = New HtmlTableCell


                    _TD.Controls.Add(_Lbl)
                    _TD = New HtmlTableCell

                    _TD.Controls.Add(_htmlObj)

                    ' Bottom padding of 8px on the control cell adjusts its vertical alignment
                    ' against the caption.
                    _TD.Attributes.Add("style", "padding-bottom:8px;")
                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)


                    _Div.Attributes.Add("style", "float:left")
                    ' The leading space in the class value does not change the class name that
                    ' applies.
                    _Div.Attributes.Add("Class", " ClsAdjustLabel")
                    _TableCtrl.Attributes.Add("Class", " ControlLabel")
                    _Div.Controls.Add(_TableCtrl)

                    Return _Div
                ' No caption is shown. The control alone sits in the table, inside a clsAlign
                ' wrapper that has no width style of its own.
                Case "FULLABEL"
                    Dim _Lbl As New Label
                    _Lbl.ID = "lbl" & _htmlObj.ID
                    _TableCtrl.Attributes.Add("width", "100%")
                    Dim _Div As New HtmlGenericControl("div")
                    _TD = New HtmlTableCell
                    _TD.Controls.Add(_Lbl)
                    _TD = New HtmlTableCell
                    _TD.Controls.Add(_htmlObj)
                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)
                    Dim _Div1 As New HtmlGenericControl("div")
                    _Div1.Attributes.Add("Class", "clsAlign")
                    _Div1.Controls.Add(_TableCtrl)
                    Return _Div1
                ' The caption cell, 95% wide and floated right, comes first and the control
                ' follows. The 50% left-floated wrapper lets two options share a line.
                Case "OPTION"
                    Dim _Rad As New RadioButton
                    _Rad.ID = "rad" & _htmlObj.ID
                    _TableCtrl.Attributes.Add("width", "100%")
                    Dim _Div As New HtmlGenericControl("div")
                    _TD = New HtmlTableCell
                    Dim _lbl2 As New HtmlGenericControl("label")
                    _lbl2.InnerText = LblName
                    _lbl2.Attributes.Add("for", lblid)
                    _TD.Controls.Add(_lbl2)
                    _TD.Attributes.Add("style", "width:95%;float:right;padding-left:2px;padding-bottom:10px;")
                    _TR.Controls.Add(_TD)

                    _TD = New HtmlTableCell
                    _TD.Controls.Add(_htmlObj)
                    _TD.Attributes.Add("style", "padding-bottom:6px;float:right;")
                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)

                    _Div.Attributes.Add("style", "width:50%;float:left;")

                    _TableCtrl.Attributes.Add("Class", "ControlLabel")
                    _Div.Controls.Add(_TableCtrl)

                    Return _Div


                ' The caption takes 47% of the table, and the control is set to 97% of its own
                ' cell. Each 26% left-floated wrapper fits three to a line (78%); a fourth would
                ' need 104% and wraps.
                Case "TEXTBOX"
                    _TableCtrl.Attributes.Add("width", "100%")
                    _TD = New HtmlTableCell
                    _TD.InnerText = LblName
                    _TD.Attributes.Add("style", "width:47%;")
                    _TR.Controls.Add(_TD)
                    _TD = New HtmlTableCell
                    ' An inline width is set on the control itself, so it stretches to almost the
                    ' full width of its cell.
                    _htmlObj.Attributes.Add("style", "width:97%;")
                    _TD.Controls.Add(_htmlObj)

                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)

                    Dim _Div As New HtmlGenericControl("div")
                    _Div.Attributes.Add("style", "width:26%; float:left")
                    _TableCtrl.Attributes.Add("Class", "LGBorder  ControlLabel")
                    _Div.Controls.Add(_TableCtrl)
                    Return _Div
                ' This has the same 26% wrapper as TEXTBOX, but the caption cell and the input are
                ' each set to 20% width, giving a narrow field for numbers.
                Case "NUMBER"
                    _TableCtrl.Attributes.Add("width", "100%")
                    _TD = New HtmlTableCell
                    _TD.InnerText = LblName
                    _TD.Attributes.Add("style", "width:20%;")
                    _TR.Controls.Add(_TD)
                    _TD = New HtmlTableCell
                    _htmlObj.Attributes.Add("style", "width:20%;")
                    _TD.Controls.Add(_htmlObj)

                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)

                    Dim _Div As New HtmlGenericControl("div")
                    _Div.Attributes.Add("style", "width:26%; float:left")
                    _TableCtrl.Attributes.Add("Class", "LGBorder  ControlLabel")
                    _Div.Controls.Add(_TableCtrl)
                    Return _Div

                ' This default layout is an 18% caption cell and a control cell inside a
                ' full-width bordered wrapper.
                Case Else
                    _TableCtrl.Attributes.Add("width", "100%")
                    _TD = New HtmlTableCell
                    _TD.InnerText = LblName
                    _TD.Attributes.Add("style", "width:18%;")
                    _TR.Controls.Add(_TD)
                    _TD = New HtmlTableCell
                    _TD.Controls.Add(_htmlObj)
                    _TR.Controls.Add(_TD)
                    _TableCtrl.Controls.Add(_TR)

                    Dim _Div As New HtmlGenericControl("div")
                    _TableCtrl.Attributes.Add("Class", "LGBorder  ControlLabel")
                    _Div.Controls.Add(_TableCtrl)
                    Return _Div
            End Select
        Catch ex As Exception
            ' On failure the caller gets an empty HtmlTable instead of a div, and the exception is
            ' not passed on. Nothing visible is added where the control would have gone.
            Return New HtmlTable
        End Try
    End Function
#End Region

End Class
