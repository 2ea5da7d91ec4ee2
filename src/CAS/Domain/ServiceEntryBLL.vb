Imports System.Globalization

Namespace Cylaza.Mediware.CAS.Domain

    Public Class ServiceEntryBLL

        ''' <summary>
        ''' Checks the admission's credit limit against what is issued to it and the amount to come:
        ''' "flag,limit,balance,text". Past the limit the flag is the admission's credit action (Y
        ''' refuses, Q asks), within it N; "" when the admission has no limit.
        ''' </summary>
        Public Function CreditLimit(entryType As String, ipNo As String, insSlno As String, hoCode As String, amount As Decimal, adjustment As Decimal) As String
            Dim dt As DataTable = Db.Table(
                "SELECT a.credit_limit, a.credit_action, " &
                "       COALESCE((SELECT SUM(d.bdn_amount + d.bmn_saletax + d.bmn_cess) FROM issue_detail d JOIN issue_master m ON m.req_no = d.req_no " &
                "                 WHERE m.ip_no = a.ip_no AND m.bmc_cancel = 'N' AND d.bdc_cancel = 'N'), 0) AS used " &
                "FROM admission a WHERE a.ip_no = @p0 AND a.ho_code = @p1 AND a.credit_limit IS NOT NULL", ipNo, hoCode)
            If dt.Rows.Count = 0 Then Return ""
            Dim limit As Decimal = dt.Rows(0)("credit_limit")
            Dim balance As Decimal = limit - CDec(dt.Rows(0)("used"))
            Dim inv As CultureInfo = CultureInfo.InvariantCulture
            If amount - adjustment > balance Then
                Return dt.Rows(0)("credit_action") & "," & limit.ToString("0.00", inv) & "," & balance.ToString("0.00", inv) & ",Credit limit " & limit.ToString("0.00", inv) & " exceeded. Balance " & balance.ToString("0.00", inv)
            End If
            Return "N," & limit.ToString("0.00", inv) & "," & balance.ToString("0.00", inv) & ",Credit limit " & limit.ToString("0.00", inv) & " Balance " & balance.ToString("0.00", inv)
        End Function

    End Class

    Public Class NSPatientSearchBLL

        ''' <summary>
        ''' "-1" when the discount limit is used up, "-2" when its date is past, else how much of
        ''' the amount it still allows.
        ''' </summary>
        Public Function PatientWiseDiscCheck(limitNo As String, reqNo As Decimal, amount As Double) As String
            Dim dt As DataTable = Db.Table("SELECT limit_amt - used_amt AS balance, valid_upto < current_date AS expired FROM disc_limit WHERE limit_no = @p0", limitNo)
            If dt.Rows.Count = 0 OrElse CDec(dt.Rows(0)("balance")) <= 0 Then Return "-1"
            If CBool(dt.Rows(0)("expired")) Then Return "-2"
            Return Math.Min(amount, CDbl(dt.Rows(0)("balance"))).ToString("R", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>The patient's latest discount limit, "" when none.</summary>
        Public Function GetDiscountLimitNo(ptNo As String) As String
            Return CStr(If(Db.Scalar("SELECT limit_no FROM disc_limit WHERE pt_no = @p0 ORDER BY valid_upto DESC LIMIT 1", ptNo), ""))
        End Function

        ''' <summary>The discount still available under the limit, "0" when none, Nothing without a limit.</summary>
        Public Function GetAvailableDiscountBalance(limitNo As String) As String
            Dim balance As Object = Db.Scalar("SELECT limit_amt - used_amt FROM disc_limit WHERE limit_no = @p0", limitNo)
            If balance Is Nothing Then Return Nothing
            If CDec(balance) <= 0 Then Return "0"
            Return "Available discount balance : " & CDec(balance).ToString("0.00", CultureInfo.InvariantCulture)
        End Function

    End Class

End Namespace
