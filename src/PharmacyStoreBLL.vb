Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    Public Class PharmacyStoreBLL

        ' The suppliers whose supply or order days match the pattern (SQL LIKE); an empty pattern
        ' lists every supplier. supply and itemorder are 1 where those days match, else 0.
        Public Function GetSupplierListandDays(ByVal pattern As String) As DataTable
            Dim sql As String = "SELECT code, suc_name, supply, itemorder FROM (" &
                "SELECT suc_code AS code, suc_name, " &
                "CASE WHEN suc_supply_days <> '' AND suc_supply_days LIKE @day THEN 1 ELSE 0 END AS supply, " &
                "CASE WHEN suc_order_days <> '' AND suc_order_days LIKE @day THEN 1 ELSE 0 END AS itemorder " &
                "FROM supplier) s WHERE @all OR supply = 1 OR itemorder = 1 ORDER BY suc_name"
            Using cmd As New NpgsqlCommand(sql)
                cmd.Parameters.AddWithValue("day", IIf(pattern = "", "%", pattern))
                cmd.Parameters.AddWithValue("all", pattern = "")
                Return Fill(cmd)
            End Using
        End Function

        ' One row for each manufacturer of the supplier; a supplier with none gives one row with
        ' MFC_DESC null, an unknown code no row.
        Public Function GetSupplierdetandManuf(ByVal code As String) As DataTable
            Dim sql As String = "SELECT s.suc_name AS ""SUC_NAME"", s.sun_rank AS ""SUN_RANK"", s.suc_add1 AS ""SUC_ADD1"", " &
                "s.suc_add2 AS ""SUC_ADD2"", s.suc_email AS ""SUC_EMAIL"", s.suc_mobile AS ""SUC_MOBILE"", " &
                "s.suc_person AS ""SUC_PERSON"", m.mfc_desc AS ""MFC_DESC"" FROM supplier s " &
                "LEFT JOIN supplier_manufacturer sm ON sm.suc_code = s.suc_code " &
                "LEFT JOIN manufacturer m ON m.mfc_code = sm.mfc_code " &
                "WHERE s.suc_code = @code ORDER BY m.mfc_code"
            Using cmd As New NpgsqlCommand(sql)
                cmd.Parameters.AddWithValue("code", code)
                Return Fill(cmd)
            End Using
        End Function

        Private Function Fill(ByVal cmd As NpgsqlCommand) As DataTable
            Dim dt As New DataTable
            Using con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("PharmacyStore").ConnectionString)
                cmd.Connection = con
                Using adapter As New NpgsqlDataAdapter(cmd)
                    adapter.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

    End Class

End Namespace
