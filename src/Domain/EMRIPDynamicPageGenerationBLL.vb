Imports Mono.Data.Sqlite

Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' The layout tree of the dynamic pages (EMR_DYNNODE and its controls EMR_DYNCONTROL) and the
    ''' entries saved for them (header EMR_ICN, values EMR_ICC, earlier versions EMR_ICC_LOG).
    ''' </summary>
    Public Class EMRIPDynamicPageGenerationBLL

        ''' <summary>ICD_ENTDATE of header H as the page shows it, dd/MM/yyyy hh:mm:ss tt.</summary>
        Private Const EntDate As String = "strftime('%d/%m/%Y ', H.ICD_ENTDATE) || printf('%02d', (strftime('%H', H.ICD_ENTDATE) + 11) % 12 + 1) || strftime(':%M:%S ', H.ICD_ENTDATE) || CASE WHEN strftime('%H', H.ICD_ENTDATE) < '12' THEN 'AM' ELSE 'PM' END"

        ''' <summary>The entries of a page type for the admission (IP) or the visit (OP) of dto.</summary>
        Private Const EntriesOf As String = " FROM EMR_ICN H WHERE H.EDN_TYPE = @type AND CASE WHEN @opip = 'IP' THEN H.IP_NO = @ip ELSE H.VSC_SLNO = @visit END "

        ''' <summary>
        ''' The nodes of a page type, depth first in display order, with their control and their
        ''' Level (1 for the roots). Callers pass "" as reserved.
        ''' </summary>
        Public Function GenerateTreeForType(ByVal pageType As String, ByVal reserved As String) As DataTable
            Return Query("WITH RECURSIVE T(SLNO, LVL, PATH) AS (" &
                         "SELECT EDN_SLNO, 1, printf('%06d', EDN_ORDER) FROM EMR_DYNNODE WHERE EDN_TYPE = @type AND EDN_PARENTSLNO IS NULL " &
                         "UNION ALL SELECT N.EDN_SLNO, T.LVL + 1, T.PATH || printf('%06d', N.EDN_ORDER) FROM EMR_DYNNODE N JOIN T ON N.EDN_PARENTSLNO = T.SLNO) " &
                         "SELECT N.EDN_SLNO, N.EDN_PARENTSLNO, N.EDN_TEMPLATESLNO, N.EDN_TYPE, C.EDC_DESC, C.EDC_CONTROLTYPE, C.EDC_CONTROLDATA, C.EDC_MANDATORY, T.LVL AS Level " &
                         "FROM T JOIN EMR_DYNNODE N ON N.EDN_SLNO = T.SLNO LEFT JOIN EMR_DYNCONTROL C ON C.EDC_SLNO = N.EDC_SLNO ORDER BY T.PATH", "@type", pageType)
        End Function

        ''' <summary>The section headings (NEWDIV nodes) of a page type.</summary>
        Public Function DetLabelheadings(ByVal pageType As String) As DataTable
            Return Query("SELECT N.EDN_SLNO, C.EDC_DESC FROM EMR_DYNNODE N JOIN EMR_DYNCONTROL C ON C.EDC_SLNO = N.EDC_SLNO " &
                         "WHERE N.EDN_TYPE = @type AND C.EDC_CONTROLTYPE = 'NEWDIV' ORDER BY N.EDN_ORDER", "@type", pageType)
        End Function

        ''' <summary>
        ''' The values of the entry named by dto.IcnSlno, with its header. Where none is named: the
        ''' newest entry of the page type when loadFirstTime, else no rows. drWise "Y" keeps to the
        ''' doctor's own entries.
        ''' </summary>
        Public Function GetSavedPageData(ByVal dto As EMRIPDynamicPageGenerationDto, ByVal loadFirstTime As Boolean, ByVal drWise As String) As DataTable
            Dim icnSlno As Object = Nothing
            If Not IsEmptyKey(dto.IcnSlno) Then
                icnSlno = dto.IcnSlno
            ElseIf loadFirstTime Then
                icnSlno = Query("SELECT H.ICN_SLNO" & EntriesOf & "AND (@drwise IS NOT 'Y' OR H.DO_CODE = @doctor) ORDER BY H.ICD_ENTDATE DESC, H.ICN_SLNO DESC LIMIT 1",
                                "@type", dto.EdnType, "@opip", dto.OPIP, "@ip", dto.IpNo, "@visit", dto.VisitSlNo, "@drwise", drWise, "@doctor", dto.DoctorCode).AsEnumerable().Select(Function(r) r(0)).FirstOrDefault()
            End If
            Return Query(EntryValues("EMR_ICC") & "AND (@drwise IS NOT 'Y' OR H.DO_CODE = @doctor)", "@icn", icnSlno, "@drwise", drWise, "@doctor", dto.DoctorCode)
        End Function

        ''' <summary>The OP visit (LastVscSlno) and entry (LastIcnSlNo) of the patient's newest OP entry.</summary>
        Public Function OPGetLastEntryForPt(ByVal ptNo As String) As DataTable
            Return Query("SELECT VSC_SLNO AS LastVscSlno, ICN_SLNO AS LastIcnSlNo FROM EMR_ICN WHERE PT_NO = @pt AND OPIP = 'OP' ORDER BY ICD_ENTDATE DESC, ICN_SLNO DESC LIMIT 1", "@pt", ptNo)
        End Function

        ''' <summary>
        ''' Saves dto as a new entry when it has no IcnSlno; else copies the entry's current values
        ''' into the log under one log number and replaces them. Returns dto with its keys set.
        ''' </summary>
        Public Function SaveRequest(ByVal dto As EMRIPDynamicPageGenerationDto) As EMRIPDynamicPageGenerationDto
            Dim opnKey As String = If(IsEmptyKey(dto.OpnKey), "0", dto.OpnKey)
            Dim header() As Object = {"@opn", opnKey, "@type", dto.EdnType, "@opip", dto.OPIP, "@ip", dto.IpNo, "@pt", dto.PtNo, "@visit", dto.VisitSlNo,
                                      "@doctor", dto.DoctorCode, "@date", dto.CdEntDate.ToString("yyyy-MM-dd HH:mm:ss"), "@cv", dto.CVSlNo, "@trans", dto.TransSlNo,
                                      "@user", dto.UserCode, "@hosp", dto.MultiHospitalCode, "@icn", dto.IcnSlno}
            Using con As SqliteConnection = Connect(), tx As SqliteTransaction = con.BeginTransaction()
                If IsEmptyKey(dto.IcnSlno) Then
                    dto.IcnSlno = Scalar(con, "INSERT INTO EMR_ICN (OPN_KEY, EDN_TYPE, OPIP, IP_NO, PT_NO, VSC_SLNO, DO_CODE, ICD_ENTDATE, CV_SLNO, TRANS_SLNO, USER_CODE, HO_CODE) " &
                                         "VALUES (@opn, @type, @opip, @ip, @pt, @visit, @doctor, @date, @cv, @trans, @user, @hosp); SELECT last_insert_rowid()", header).ToString()
                Else
                    Scalar(con, "INSERT INTO EMR_ICC_LOG (LOG_SLNO, ICN_SLNO, EDN_SLNO, ICC_DATA, LOG_DATE) " &
                                "SELECT (SELECT IFNULL(MAX(LOG_SLNO), 0) + 1 FROM EMR_ICC_LOG), ICN_SLNO, EDN_SLNO, ICC_DATA, datetime('now', 'localtime') FROM EMR_ICC WHERE ICN_SLNO = @icn; " &
                                "DELETE FROM EMR_ICC WHERE ICN_SLNO = @icn; " &
                                "UPDATE EMR_ICN SET OPN_KEY = @opn, EDN_TYPE = @type, OPIP = @opip, IP_NO = @ip, PT_NO = @pt, VSC_SLNO = @visit, DO_CODE = @doctor, ICD_ENTDATE = @date, " &
                                "CV_SLNO = @cv, TRANS_SLNO = @trans, USER_CODE = @user, HO_CODE = @hosp WHERE ICN_SLNO = @icn", header)
                End If
                For Each entry As EMRIPDynamicPageGenerationEntry In dto.ListOfEntry
                    Scalar(con, "INSERT INTO EMR_ICC (ICN_SLNO, EDN_SLNO, ICC_DATA, ICC_INDXNO) VALUES (@icn, @edn, @data, @indx)",
                           "@icn", dto.IcnSlno, "@edn", entry.EdnSlno, "@data", entry.IccData, "@indx", entry.ControlIndxNo)
                Next
                tx.Commit()
            End Using
            dto.OpnKey = opnKey
            Return dto
        End Function

        ''' <summary>The page type's entries for the admission (IP) or the visit (OP), newest first.</summary>
        Public Function GetListOfSavedMaster(ByVal dto As EMRIPDynamicPageGenerationDto) As DataTable
            Return Query("SELECT H.OPN_KEY AS opnKey, H.ICN_SLNO AS IcnSlno, " & EntDate & " AS IcdEntDate" & EntriesOf & "ORDER BY H.ICD_ENTDATE DESC, H.ICN_SLNO DESC",
                         "@type", dto.EdnType, "@opip", dto.OPIP, "@ip", dto.IpNo, "@visit", dto.VisitSlNo)
        End Function

        ''' <summary>The logged versions of the entry dto.IcnSlno, newest first.</summary>
        Public Function GetLogListForSavedMaster(ByVal dto As EMRIPDynamicPageGenerationDto) As DataTable
            Return Query("SELECT DISTINCT H.OPN_KEY AS opnKey, L.LOG_SLNO AS LogSlno, L.ICN_SLNO AS IcnSlno, L.LOG_DATE FROM EMR_ICC_LOG L JOIN EMR_ICN H ON H.ICN_SLNO = L.ICN_SLNO " &
                         "WHERE L.ICN_SLNO = @icn ORDER BY L.LOG_SLNO DESC", "@icn", dto.IcnSlno)
        End Function

        ''' <summary>The values of the logged version dto.LogSlno, shaped as GetSavedPageData.</summary>
        Public Function GetLogDataForRequestedPage(ByVal dto As EMRIPDynamicPageGenerationDto) As DataTable
            Return Query(EntryValues("EMR_ICC_LOG") & "AND V.LOG_SLNO = @log", "@icn", dto.IcnSlno, "@log", dto.LogSlno)
        End Function

        ''' <summary>The query of the values (from table) of entry @icn with their header columns.</summary>
        Private Function EntryValues(ByVal table As String) As String
            Return "SELECT V.EDN_SLNO, V.ICC_DATA, D.DO_NAME AS DOC_NAME, " & EntDate & " AS ICD_ENTDATE, H.DO_CODE, H.OPN_KEY, H.ICN_SLNO, H.EDN_TYPE " &
                   "FROM " & table & " V JOIN EMR_ICN H ON H.ICN_SLNO = V.ICN_SLNO LEFT JOIN DOCTOR D ON D.DO_CODE = H.DO_CODE WHERE V.ICN_SLNO = @icn "
        End Function

        Private Function IsEmptyKey(ByVal key As String) As Boolean
            Return String.IsNullOrEmpty(key) OrElse key = "0"
        End Function

    End Class

End Namespace
