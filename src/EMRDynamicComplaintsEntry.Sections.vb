' Builds collapsible section containers for a dynamically generated page. CreateNewDiv makes a
' styled div and puts a header from CreateDivHeaderLabel in as its first child. The header is a
' one-row table cell holding a minimize image, a hidden maximize image and the title label. The
' ImgMinimize, ImgMaximize and DivHeader classes mark these parts for page styles and script.
#Region " Imports "
Imports System.Data.SqlTypes
Imports System.Math
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports DatamateFx40.Mediware.CAS.Core
Imports DatamateFx40.Mediware.CAS.Domain
Imports System.Web.UI.HtmlControls
Imports System.Web
Imports System.Data.SqlClient
#End Region


Partial Class EMR_EMRIPDynamicPageGeneration

    ''' <summary>
    ''' An empty _divId adds no ID attribute; otherwise the ID is "divfor_" plus the value, so "12"
    ''' gives "divfor_12".
    ''' </summary>
    Private Function CreateNewDiv(ByVal labelName As String, Optional ByVal _divId As String = "", Optional ByVal divVisible As String = "", Optional ByVal IsChild As Boolean = False) As HtmlControls.HtmlGenericControl
        Dim _divTable As New HtmlControls.HtmlGenericControl("div")
        If Not String.IsNullOrEmpty(_divId) Then
            _divTable.Attributes.Add("ID", "divfor_" + _divId)
        End If
        ' Both branches set the same width and margin; a child section differs only by the extra
        ' ChildDiv class.
        If IsChild Then
            _divTable.Attributes.Add("Class", "DivLabel LGBorder ChildDiv")
            _divTable.Style.Add("width", "99%")
            _divTable.Style.Add("margin-left", "5px")
        Else
            _divTable.Attributes.Add("Class", "DivLabel LGBorder")
            _divTable.Style.Add("width", "99%")
            _divTable.Style.Add("margin-left", "5px")
        End If
        ' Only the exact value "<F>" hides the section; any other value, including empty, leaves
        ' it shown.
        If (divVisible = "<F>") Then
            _divTable.Style.Add("display", "none")
        End If
        ' The title is shown in proper case, so "chief complaint" becomes "Chief Complaint".
        _divTable.Controls.Add(Me.CreateDivHeaderLabel(StrConv(labelName, VbStrConv.ProperCase)))
        Return _divTable
    End Function

    ''' <summary>
    ''' No return type is declared, so this returns Object: a header div on success, or an empty
    ''' HtmlTable if building fails.
    ''' </summary>
    Private Function CreateDivHeaderLabel(ByVal LblName As String)
        Try
            Dim _divHeaderTable As New HtmlControls.HtmlTable
            Dim _row As New HtmlTableRow
            Dim _divHeaderLabel As New HtmlTableCell
            Dim _minMax As HtmlControls.HtmlImage
            Dim lbl As New Label
            lbl.Text = LblName
            lbl.Style.Add("float", "Left")
            _minMax = New HtmlControls.HtmlImage
            _minMax.Src = "../img/37.gif"
            _minMax.Attributes.Add("class", "ImgMinimize")
            _minMax.Attributes.Add("title", "Minimize")

            _divHeaderTable.Attributes.Add("class", "DivHeaderLabelTable")
            _divHeaderTable.Attributes.Add("width", "100%")
            _divHeaderTable.Attributes.Add("cellspacing", "0")
            _divHeaderTable.Attributes.Add("cellpadding", "5")
            _divHeaderTable.Attributes.Add("style", "text-align:left;")
            _row.Attributes.Add("style", "background-color: #E7B1B1;")
            _divHeaderLabel.Attributes.Add("Class", "TDisplay")
            _divHeaderLabel.Controls.Add(_minMax)
            ' The first image is already in the cell, so reusing the variable for the second image
            ' leaves it in place.
            _minMax = New HtmlControls.HtmlImage
            _minMax.Src = "../img/closed_folder.png"
            _minMax.Attributes.Add("class", "ImgMaximize")
            _minMax.Attributes.Add("title", "Maximize")
            _minMax.Style.Add("display", "none")
            _divHeaderLabel.Controls.Add(_minMax)
            _divHeaderLabel.Controls.Add(lbl)
            _row.Controls.Add(_divHeaderLabel)
            _divHeaderTable.Controls.Add(_row)
            Dim _divHeader As New HtmlControls.HtmlGenericControl("div")
            _divHeader.Attributes.Add("Class", "DivHeader")
            _divHeader.Controls.Add(_divHeaderTable)
            Return _divHeader
        Catch ex As Exception
            Return New HtmlControls.HtmlTable()
        End Try
    End Function

End Class
