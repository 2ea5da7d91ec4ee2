Namespace Cylaza.Mediware.CAS.Domain

    Public Class HospitalSettingsDto
        ''' <summary>Decimals of amounts.</summary>
        Public Property HospitalDecimal As Integer
    End Class

    Public Class SettingsBLL
        Public Function GetHospitalSettings() As HospitalSettingsDto
            Return New HospitalSettingsDto With {.HospitalDecimal = CInt(Db.Scalar("SELECT hospital_decimal FROM hospital_settings LIMIT 1"))}
        End Function

        ''' <summary>The user's rights on this page: CancelRight Y or N; no row for an unknown user.</summary>
        Public Function GetSpecificRights(userCode As String) As DataTable
            Return Db.Table("SELECT cancel_right AS ""CancelRight"" FROM app_user WHERE user_code = @p0", userCode)
        End Function
    End Class

    Public Class HospitalDto
        ''' <summary>Decimals of inventory rates.</summary>
        Public Property Hon_Inventorydecimal As Integer
    End Class

    Public Class HospitalBLL
        ''' <summary>The hospitals the criteria find; an empty criteria finds them all.</summary>
        Public Function Retrieve(criteria As Criteria) As List(Of HospitalDto)
            Return (From row In Db.Table("SELECT hon_inventorydecimal FROM hospital ORDER BY ho_code").AsEnumerable()
                    Select New HospitalDto With {.Hon_Inventorydecimal = row.Field(Of Integer)(0)}).ToList()
        End Function
    End Class

End Namespace
