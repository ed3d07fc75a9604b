' Builds a jump list of page headings: LoadGotoLabels fetches the headings for the requested page
' type, keeps only a fixed set of serial numbers, and writes them as an HTML list into divGoto.
Imports System.Text
Imports System.Math
Imports System.Web
Imports System.Web.UI
Imports System.Drawing
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.Services
Imports Infragistics.Web.UI.GridControls
Imports Infragistics.Documents.Report
Imports Infragistics.Web.UI
Imports System.Data
Imports Cylaza.Sysatro.CAS.Domain
Imports System.Web.Script.Serialization
Imports System.Web.UI.MasterPage
Imports Cylaza.Sysatro.CAS.Core
Imports System.Linq
Imports Newtonsoft.Json


Partial Class EMR_EMRIPDynamicPageGeneration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

#Region "        Goto Label Header       "
    Private Sub LoadGotoLabels()
        Dim objBLL As New EMRIPDynamicPageGenerationBLL
        Dim dtHeadings As DataTable
        Dim dtLabelDetails As DataTable

        Dim strGoto As New StringBuilder
        ' The PageType request value must be present, since calling Trim on a missing value
        ' throws.
        dtHeadings = objBLL.DetLabelheadings(Request("PageType").Trim)
        Dim drLabels As DataRow() = dtHeadings.Select("EDN_SLNO = '10003' Or EDN_SLNO = '10122' Or EDN_SLNO = '10134' Or EDN_SLNO = '10150' Or EDN_SLNO = '10151' Or EDN_SLNO = '10281' Or EDN_SLNO = '10282' Or EDN_SLNO = '10284' Or EDN_SLNO = '10333'")
        If drLabels.Length > 0 Then
            dtLabelDetails = drLabels.CopyToDataTable
        Else
            ' Clone copies only the columns, so when no serial number matches, the table is empty
            ' and divGoto is left untouched.
            dtLabelDetails = dtHeadings.Clone()
        End If
        If dtLabelDetails.Rows.Count > 0 Then
            strGoto.AppendLine("<Ul>")
            For Each drLabel As DataRow In dtLabelDetails.Rows
                ' Each row becomes one list item, with its serial number in data-slno, in the
                ' order Select returned the rows.
                strGoto.AppendLine("<li class='Item' data-slno=" & drLabel("EDN_SLNO") & "><a>" & drLabel("EDC_DESC") & "</a></li>")
            Next
            strGoto.AppendLine("</Ul>")
            divGoto.InnerHtml = strGoto.ToString()
        End If
    End Sub

#End Region

End Class
