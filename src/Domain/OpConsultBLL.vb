Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>An out-patient consultation (OP_CONSULT) of a doctor on a visit.</summary>
    Public Class OpConsultDto
        ''' <summary>0 for a consultation not saved yet.</summary>
        Public Property OpnKey As Long
        Public Property VisitSlNo As String
        Public Property PatientNo As String
        Public Property DoctorCode As String
        Public Property UserCode As String
        Public Property OtherDiagnosis As String
        Public Property VisitDate As Date
    End Class

    ''' <summary>Out-patient visits (OP_VISIT) and their consultations (OP_CONSULT).</summary>
    Public Class OpConsultBLL

        ''' <summary>False once the visit's consultation is completed (VSC_STATUS C).</summary>
        Public Function IsEditable(ByVal visitNo As String, ByVal ptNo As String, ByVal doCode As String) As Boolean
            Return Query("SELECT 1 FROM OP_VISIT WHERE VSC_SLNO = @visit AND PT_NO = @pt AND VSC_STATUS = 'C'", "@visit", visitNo, "@pt", ptNo).Rows.Count = 0
        End Function

        ''' <summary>The doctor's consultation on the visit; OpnKey 0 where there is none.</summary>
        Public Function GetOpConsultation(ByVal visitNo As String, ByVal ptNo As String, ByVal doCode As String, ByVal reserved As String) As OpConsultDto
            Dim dto As New OpConsultDto With {.VisitSlNo = visitNo, .PatientNo = ptNo, .DoctorCode = doCode}
            Dim dt As DataTable = Query("SELECT OPN_KEY FROM OP_CONSULT WHERE VSC_SLNO = @visit AND PT_NO = @pt AND DO_CODE = @doctor", "@visit", visitNo, "@pt", ptNo, "@doctor", doCode)
            If dt.Rows.Count > 0 Then dto.OpnKey = dt.Rows(0)("OPN_KEY")
            Return dto
        End Function

        ''' <summary>Saves dto as a new consultation and returns it with its OpnKey.</summary>
        Public Function Save(ByVal dto As OpConsultDto) As OpConsultDto
            Using con = Connect()
                dto.OpnKey = Scalar(con, "INSERT INTO OP_CONSULT (VSC_SLNO, PT_NO, DO_CODE, USER_CODE, OTHER_DIAGNOSIS, VISIT_DATE) VALUES (@visit, @pt, @doctor, @user, @diag, @date); SELECT last_insert_rowid()",
                                    "@visit", dto.VisitSlNo, "@pt", dto.PatientNo, "@doctor", dto.DoctorCode, "@user", dto.UserCode, "@diag", dto.OtherDiagnosis, "@date", dto.VisitDate.ToString("yyyy-MM-dd HH:mm:ss"))
            End Using
            Return dto
        End Function

        ''' <summary>Marks the doctor's visit as having its result ready.</summary>
        Public Sub UpdateRsltReadyStatus(ByVal visitNo As String, ByVal doCode As String)
            Execute("UPDATE OP_VISIT SET RSLT_READY = 'Y' WHERE VSC_SLNO = @visit AND DO_CODE = @doctor", "@visit", visitNo, "@doctor", doCode)
        End Sub

        ''' <summary>VSC_STATUS and RECONSULT of the doctor's visit.</summary>
        Public Function GetReconsultstatus(ByVal visitNo As String, ByVal doCode As String) As DataTable
            Return Query("SELECT VSC_STATUS, RECONSULT FROM OP_VISIT WHERE VSC_SLNO = @visit AND DO_CODE = @doctor", "@visit", visitNo, "@doctor", doCode)
        End Function

        ''' <summary>Reopens a completed visit that was sent back for reconsultation; True when done.</summary>
        Public Function ChangeReconsultStatus(ByVal visitNo As String, ByVal doCode As String) As Boolean
            Return Execute("UPDATE OP_VISIT SET VSC_STATUS = 'O', RECONSULT = 'N' WHERE VSC_SLNO = @visit AND DO_CODE = @doctor AND VSC_STATUS = 'C' AND RECONSULT = 'Y'", "@visit", visitNo, "@doctor", doCode) > 0
        End Function

    End Class

End Namespace
