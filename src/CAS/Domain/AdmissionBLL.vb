Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Reads for the in-patient consult screen. Each query quotes its column aliases in upper case,
    ''' because PostgreSQL folds unquoted names to lower case and callers read the DataTable columns
    ''' by these upper-case names.
    ''' </summary>
    Public Class IPConsultBLL
        ''' <summary>The admission, with the time bills are verified up to.</summary>
        Public Function Get_IPAdmissDetails(ipNo As String) As DataTable
            ' Returns one row for a known ip_no, or none when no admission has that number.
            Return Db.Table("SELECT ip_no AS ""IP_NO"", pt_no AS ""PT_NO"", admit_date AS ""IPD_ADMITDATE"", ipd_verifiedupto AS ""IPD_VERIFIEDUPTO"" FROM admission WHERE ip_no = @p0", ipNo)
        End Function

        ''' <summary>The patient and the admission: by ipNo, or the patient's latest admission by ptNo.</summary>
        Public Function Get_IPPatientDetails(ipNo As String, ptNo As String) As DataTable
            ' Giving ipNo looks up that admission. An empty or Nothing ipNo falls back to the
            ' patient's admissions, and the descending admit_date with LIMIT 1 keeps only the
            ' latest. The doctor and scheme joins are LEFT JOINs with COALESCE, so an admission
            ' without them still returns, with '' in their place. The patient join is inner, so an
            ' admission whose patient row is missing returns nothing.
            Return Db.Table(
                "SELECT a.ip_no AS ""IP_NO"", a.pt_no AS ""PT_NO"", p.pt_name AS ""PT_NAME"", p.ptc_sex AS ""PTC_SEX"", p.pt_code AS ""PT_CODE"", " &
                "       p.address1 AS ""ADDRESS1"", p.address2 AS ""ADDRESS2"", a.admit_date AS ""ADMIT_DATE"", a.nursing_station AS ""NURSING_STATION"", " &
                "       a.room_type AS ""ROOM_TYPE"", a.room AS ""ROOM"", a.bd_code AS ""BD_CODE"", a.bed_no AS ""BED_NO"", COALESCE(a.do_code, '') AS ""DO_CODE"", " &
                "       COALESCE(d.do_name, '') AS ""DO_NAME"", a.sa_code AS ""SA_CODE"", a.inhouse AS ""INHOUSE"", a.cu_code AS ""CU_CODE"", " &
                "       COALESCE(a.sc_code, '') AS ""SC_CODE"", COALESCE(s.sc_name, '') AS ""SC_NAME"", a.ins_slno AS ""INS_SLNO"", a.vsc_slno AS ""VSC_SLNO"" " &
                "FROM admission a JOIN patient p ON p.pt_no = a.pt_no LEFT JOIN doctor d ON d.do_code = a.do_code LEFT JOIN scheme s ON s.sc_code = a.sc_code " &
                "WHERE a.ip_no = @p0 OR (@p0 = '' AND a.pt_no = @p1) ORDER BY a.admit_date DESC LIMIT 1", If(ipNo, ""), If(ptNo, ""))
        End Function

        ''' <summary>The doctors whose name holds the text.</summary>
        Public Function SearchDoctor(prefix As String) As DataTable
            ' ILIKE with '%' on both sides matches the text anywhere in the name, ignoring case,
            ' and returns at most 20 names in alphabetical order. A % or _ typed by the user acts
            ' as a wildcard.
            Return Db.Table("SELECT do_code AS ""DO_CODE"", do_name AS ""DO_NAME"" FROM doctor WHERE do_name ILIKE '%' || @p0 || '%' ORDER BY do_name LIMIT 20", prefix)
        End Function

        ''' <summary>The surgeries whose name holds the text.</summary>
        Public Function SearchSurgery(prefix As String) As DataTable
            ' Matches the same way as SearchDoctor: anywhere in the name, ignoring case, at most
            ' 20 rows.
            Return Db.Table("SELECT sr_code AS ""SR_CODE"", sr_name AS ""SR_NAME"" FROM surgery WHERE sr_name ILIKE '%' || @p0 || '%' ORDER BY sr_name LIMIT 20", prefix)
        End Function
    End Class

    ''' <summary>
    ''' Discharge lookup for an admission.
    ''' </summary>
    Public Class IPDischargeBLL
        ''' <summary>"" while the patient is admitted, else the discharge time.</summary>
        Public Function CheckDischarge(ipNo As String) As String
            ' Scalar gives Nothing when no row matches, either because the admission has no
            ' discharge_date or because ip_no is unknown. Both cases become "". The time is
            ' formatted as 12-hour with AM/PM.
            Return CStr(If(Db.Scalar("SELECT to_char(discharge_date, 'DD/MM/YYYY HH12:MI:SS AM') FROM admission WHERE ip_no = @p0 AND discharge_date IS NOT NULL", ipNo), ""))
        End Function
    End Class

End Namespace
