Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>Doctors (DOCTOR).</summary>
    Public Class DoctorBLL
        ''' <summary>The doctors matching condition (SQL on alias A), with DocName.</summary>
        Public Function GetDatatable(ByVal condition As String, ByVal reserved1 As String, ByVal reserved2 As String, ByVal reserved3 As String) As DataTable
            Return Query("SELECT A.DO_CODE, A.DO_NAME AS DocName FROM DOCTOR A WHERE " & condition)
        End Function
    End Class

    ''' <summary>A doctor's settings (DOCTOR_SETTINGS).</summary>
    Public Class DoctorSettingsDto
        ''' <summary>Whether an OP page without an entry on its visit shows the patient's last entry.</summary>
        Public Property LoadPrevDynData As Boolean
    End Class

    Public Class SettingsBLL
        Public Function GetDoctorSettings(ByVal doCode As String) As DoctorSettingsDto
            Return New DoctorSettingsDto With {.LoadPrevDynData = Query("SELECT 1 FROM DOCTOR_SETTINGS WHERE DO_CODE = @doctor AND LOAD_PREV_DYN_DATA = 'Y'", "@doctor", doCode).Rows.Count > 0}
        End Function
    End Class

    ''' <summary>Admissions (IP_ADMISSION).</summary>
    Public Class IPDischargeBLL
        ''' <summary>The discharge date (dd/MM/yyyy) of a discharged admission, "" otherwise.</summary>
        Public Function CheckDischarge(ByVal ipNo As String) As String
            Dim dt As DataTable = Query("SELECT strftime('%d/%m/%Y', DISCHARGE_DATE) FROM IP_ADMISSION WHERE IP_NO = @ip AND DISCHARGE_DATE IS NOT NULL", "@ip", ipNo)
            Return If(dt.Rows.Count > 0, dt.Rows(0)(0).ToString(), "")
        End Function
    End Class

    ''' <summary>Intake and drainage of admitted patients (IP_INTAKE_OUTPUT, IO_TYPE I or O).</summary>
    Public Class IntakeOutputBLL
        ''' <summary>INTAKE_SUM and DRAIN_SUM of the admission on that day.</summary>
        Public Function GetIntakeDrainageSum(ByVal ipNo As String, ByVal day As Date) As DataTable
            Return Query("SELECT IFNULL(SUM(CASE IO_TYPE WHEN 'I' THEN IO_QTY END), 0) AS INTAKE_SUM, IFNULL(SUM(CASE IO_TYPE WHEN 'O' THEN IO_QTY END), 0) AS DRAIN_SUM " &
                         "FROM IP_INTAKE_OUTPUT WHERE IP_NO = @ip AND date(IO_DATE) = @day", "@ip", ipNo, "@day", day.ToString("yyyy-MM-dd"))
        End Function
    End Class

    ''' <summary>Vital signs (VITALS).</summary>
    Public Class VitalsBLL
        ''' <summary>BMI of the patient's newest vitals: of the visit, where one is given and follow is not "Y".</summary>
        Public Function GetBMIDetails(ByVal ptNo As String, ByVal visitNo As String, ByVal doCode As String, ByVal follow As String) As DataTable
            Return Query("SELECT BMI FROM VITALS WHERE PT_NO = @pt AND (IFNULL(@visit, '') = '' OR @follow = 'Y' OR VSC_SLNO = @visit) ORDER BY VT_DATE DESC, VT_SLNO DESC LIMIT 1",
                         "@pt", ptNo, "@visit", visitNo, "@follow", follow)
        End Function
    End Class

End Namespace
