Namespace Cylaza.Mediware.CAS.Domain

    Public Class IPConsultBLL
        ''' <summary>The admission, with the time bills are verified up to.</summary>
        Public Function Get_IPAdmissDetails(ipNo As String) As DataTable
            Return Db.Table("SELECT ip_no AS ""IP_NO"", pt_no AS ""PT_NO"", admit_date AS ""IPD_ADMITDATE"", ipd_verifiedupto AS ""IPD_VERIFIEDUPTO"" FROM admission WHERE ip_no = @p0", ipNo)
        End Function
    End Class

    Public Class IPDischargeBLL
        ''' <summary>"" while the patient is admitted, else the discharge time.</summary>
        Public Function CheckDischarge(ipNo As String) As String
            Return CStr(If(Db.Scalar("SELECT to_char(discharge_date, 'DD/MM/YYYY HH12:MI:SS AM') FROM admission WHERE ip_no = @p0 AND discharge_date IS NOT NULL", ipNo), ""))
        End Function
    End Class

End Namespace
