Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>The pharmacy store's parameters and settings, and the cancellation of an indent.</summary>
    Public Class PharmacyStoreBLL

        Public Function GetStoreParams(store As String) As DataTable
            Return Db.Query("SELECT * FROM store WHERE st_code = @p0", store)
        End Function

        Public Function GetInventorySettingsForHospital() As DataTable
            Return Db.Query("SELECT hon_decimal, hon_inventorydecimal FROM invsettings")
        End Function

        ''' <summary>Marks the store's indent cancelled, by whom and when; True when it did.</summary>
        Public Function UpdateIndentCancellation(slno As String, user As String, store As String) As Boolean
            Using conn As Npgsql.NpgsqlConnection = Db.Open()
                Return Db.Execute(conn, Nothing, "UPDATE indentmast SET inc_cancel = 'Y', inc_cancelby = @p1, inc_canceldate = now() " &
                    "WHERE inc_slno = @p0 AND st_code = @p2", CInt(slno), user, store) > 0
            End Using
        End Function

    End Class

    Public Class SettingsBLL

        ''' <summary>The code of the financial year the date falls in; Nothing when none holds it.</summary>
        Public Function GetFinancialYear(day As Date) As String
            Dim years As DataTable = Db.Query("SELECT fy_code FROM finyear WHERE CAST(@p0 AS date) BETWEEN fy_from AND fy_to", day)
            If years.Rows.Count = 0 Then Return Nothing
            Return CStr(years.Rows(0)("FY_CODE"))
        End Function

    End Class

End Namespace
