Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>One saved entry of a dynamic page: its keys, its header and its values.</summary>
    Public Class EMRIPDynamicPageGenerationDto
        ''' <summary>The entry keys: "" or 0 for an entry not saved yet.</summary>
        Public Property OpnKey As String
        Public Property IcnSlno As String
        Public Property EdnType As String
        Public Property FormAction As String
        Public Property DoctorCode As String
        Public Property PtNo As String
        Public Property IpNo As String
        Public Property OPIP As String
        Public Property VisitSlNo As String
        Public Property LogSlno As String
        Public Property CVSlNo As String
        Public Property TransSlNo As String
        Public Property CdEntDate As Date
        Public Property UserCode As String
        Public Property MultiHospitalCode As String
        Public Property ListOfEntry As New List(Of EMRIPDynamicPageGenerationEntry)
    End Class

    ''' <summary>The value of one control (node EdnSlno) of an entry.</summary>
    Public Class EMRIPDynamicPageGenerationEntry
        Public Property EdnSlno As String
        Public Property IccData As String
        Public Property ControlIndxNo As Integer
    End Class

End Namespace
