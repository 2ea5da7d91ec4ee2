Namespace Cylaza.Mediware.CAS.Domain

    Public Class NurseStationDto
        ''' <summary>An entry covered by bill verification cannot be cancelled.</summary>
        Public Property BlockBillAfterverify As Boolean
    End Class

    Public Class NurseStationBLL

        ''' <summary>The outlet's settings.</summary>
        Public Function GetNurseParam(outlet As String) As NurseStationDto
            Return New NurseStationDto With {.BlockBillAfterverify = CBool(If(Db.Scalar("SELECT block_bill_afterverify FROM outlet WHERE ou_code = @p0", outlet), False))}
        End Function

        ''' <summary>Whether a discount needs an authority and a category: zero or one row.</summary>
        Public Function GetDiscDetls() As DataTable
            Return Db.Table("SELECT authority_mand AS ""AuthorityMand"", category_mand AS ""CategoryMand"" FROM disc_settings LIMIT 1")
        End Function

    End Class

End Namespace
