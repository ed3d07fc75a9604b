' Declares the server-side control fields for a page that gathers entries through hidden inputs,
' repeaters, a placeholder for run-time content and footer buttons, with partial-page updates;
' declaring each field WithEvents lets handlers attach to it through Handles clauses.
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.UI
Imports System.Net.Mail
Partial Class EMR_EMRIPDynamicPageGeneration
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
    ''' <summary>
    ''' A Page object is created for each request, so this helper starts fresh on every postback
    ''' and keeps nothing between requests.
    ''' </summary>
    Dim _genFun As New GenFunction
    ''' <summary>
    ''' Hidden inputs post their value back with the form, so values set by client script reach the
    ''' server on the next postback, and server-set values reach the browser.
    ''' </summary>
    Protected WithEvents hdnChanged As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnOpnKey As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnIcnSlno As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnPageType As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnLogPageCall As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnLogSlno As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents div_btnPrevList As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents div_Repeat As System.Web.UI.HtmlControls.HtmlGenericControl
    ''' <summary>
    ''' Repeaters render nothing until a data source is assigned and DataBind is called.
    ''' </summary>
    Protected WithEvents rptrShowPrevListEntry As System.Web.UI.WebControls.Repeater
    Protected WithEvents div_prevList As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents div_btnPageLog As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents rptrPageLogList As System.Web.UI.WebControls.Repeater
    Protected WithEvents div_PageLog As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txt_DateTime As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txt_doctorName As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hdnDocName As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnDocCode As System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' A PlaceHolder renders only its children, and controls added to it at run time must be added
    ''' again on every request, because the page is rebuilt each time.
    ''' </summary>
    Protected WithEvents PlsHldrDynamicContent As System.Web.UI.WebControls.PlaceHolder
    Protected WithEvents hdnMedName As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnMedCode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents CtrlId As System.Web.UI.HtmlControls.HtmlInputHidden
    ''' <summary>
    ''' An HtmlInputButton raises ServerClick on the server only when a handler is attached.
    ''' </summary>
    Protected WithEvents btnEnterComplaints As System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents hdnComplaintVal As System.Web.UI.HtmlControls.HtmlInputHidden

    Protected WithEvents btnFillTemplate As System.Web.UI.HtmlControls.HtmlInputButton

    Protected WithEvents BtnNew As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btSave As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnDummy As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents divFooterTools As System.Web.UI.HtmlControls.HtmlGenericControl
    ''' <summary>
    ''' The ScriptManager must come before the UpdatePanel in the control tree, because the panel
    ''' relies on it for partial rendering.
    ''' </summary>
    Protected WithEvents ScriptManager1 As System.Web.UI.ScriptManager
    ''' <summary>
    ''' Postbacks from inside this panel are asynchronous and re-render only its region.
    ''' </summary>
    Protected WithEvents UpdatePanel1 As System.Web.UI.UpdatePanel
    ''' <summary>
    ''' Shows its template while an asynchronous postback is pending.
    ''' </summary>
    Protected WithEvents UpdateProgress1 As System.Web.UI.UpdateProgress
    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents divGoto As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents div_pageTitle As System.Web.UI.HtmlControls.HtmlGenericControl
End Class
