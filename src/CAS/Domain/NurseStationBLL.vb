Namespace Cylaza.Mediware.CAS.Domain

    Public Class NurseStationDto
        ''' <summary>An entry covered by bill verification cannot be cancelled.</summary>
        Public Property BlockBillAfterverify As Boolean
        ''' <summary>Y: the tax of an item may be changed on the entry row.</summary>
        Public Property AllowTax As String
        ''' <summary>Y: breakable items are issued in loose units only.</summary>
        Public Property LooseQtyOnly As String
    End Class

    Public Class NurseStationBLL

        ''' <summary>The outlet's settings.</summary>
        Public Function GetNurseParam(outlet As String) As NurseStationDto
            Dim dt As DataTable = Db.Table("SELECT block_bill_afterverify, allow_tax, loose_qty_only FROM outlet WHERE ou_code = @p0", outlet)
            If dt.Rows.Count = 0 Then Return New NurseStationDto With {.AllowTax = "N", .LooseQtyOnly = "N"}
            Return New NurseStationDto With {.BlockBillAfterverify = dt.Rows(0)("block_bill_afterverify"), .AllowTax = dt.Rows(0)("allow_tax"), .LooseQtyOnly = dt.Rows(0)("loose_qty_only")}
        End Function

        ''' <summary>Whether a discount needs an authority and a category: zero or one row.</summary>
        Public Function GetDiscDetls() As DataTable
            Return Db.Table("SELECT authority_mand AS ""AuthorityMand"", category_mand AS ""CategoryMand"" FROM disc_settings LIMIT 1")
        End Function


        ''' <summary>The discount authorities whose name holds the text.</summary>
        Public Function SearchDiscountAuthority(prefix As String) As DataTable
            Return Db.Table("SELECT da_code AS ""DA_CODE"", da_name AS ""DA_NAME"" FROM disc_authority WHERE da_name ILIKE '%' || @p0 || '%' ORDER BY da_name LIMIT 20", prefix)
        End Function

        ''' <summary>The discount categories whose name holds the text.</summary>
        Public Function SearchDiscountCategory(prefix As String) As DataTable
            Return Db.Table("SELECT dc_code AS ""DC_CODE"", dc_name AS ""DC_NAME"" FROM disc_category WHERE dc_name ILIKE '%' || @p0 || '%' ORDER BY dc_name LIMIT 20", prefix)
        End Function

    End Class

End Namespace
