Imports System.Resources
Imports System.Web.UI

Partial Class EMR_EMRIPDynamicPageGeneration

    ''' <summary>
    ''' The compiled page (ASP.emr_emrdynamiccomplaintsentry_aspx) reads its literal markup by offset
    ''' and size from a string resource. These members serve those texts from
    ''' EMRDynamicComplaintsEntry.resx, keyed "R" and the offset, each padded with spaces to its size.
    ''' </summary>
    Private Shared ReadOnly PageText As New ResourceManager("EMRDynamicComplaintsEntry", GetType(EMR_EMRIPDynamicPageGeneration).Assembly)

    Protected Shadows Function ReadStringResource() As Object
        Return PageText
    End Function

    Protected Shadows Sub SetStringResourcePointer(ByVal stringResourcePointer As Object, ByVal maxResourceOffset As Integer)
    End Sub

    Protected Shadows Sub WriteUTF8ResourceString(ByVal output As HtmlTextWriter, ByVal offset As Integer, ByVal size As Integer, ByVal fAsciiOnly As Boolean)
        output.Write(ResourceText(offset, size))
    End Sub

    Protected Shadows Function CreateResourceBasedLiteralControl(ByVal offset As Integer, ByVal size As Integer, ByVal fAsciiOnly As Boolean) As LiteralControl
        Return New LiteralControl(ResourceText(offset, size))
    End Function

    Private Shared Function ResourceText(ByVal offset As Integer, ByVal size As Integer) As String
        Return If(PageText.GetString("R" & offset), "").PadRight(size)
    End Function
End Class
