Namespace WebShop
Public Class SQLDataClass

    'Forbindelsen til databasen står i web.config
    Private Function nyForbindelse() As NpgsqlConnection
        Return New NpgsqlConnection(ConfigurationManager.ConnectionStrings("webshop").ConnectionString)
    End Function

    'Henter alle rækker fra forespørgslen
    Public Function getDataTable(ByVal sql As String) As DataTable
        Dim tabel As New DataTable
        Using forbindelse As NpgsqlConnection = nyForbindelse()
            Dim adapter As New NpgsqlDataAdapter(sql, forbindelse)
            adapter.Fill(tabel)
        End Using
        Return tabel
    End Function

    'Henter den første række fra forespørgslen, Nothing hvis der ingen er
    Public Function getDataRow(ByVal sql As String) As DataRow
        Dim tabel As DataTable = getDataTable(sql)
        If tabel.Rows.Count = 0 Then Return Nothing
        Return tabel.Rows(0)
    End Function

    'Udfører en SQL-sætning
    Public Sub executeSQL(ByVal sql As String)
        Using forbindelse As NpgsqlConnection = nyForbindelse()
            forbindelse.Open()
            Using kommando As New NpgsqlCommand(sql, forbindelse)
                kommando.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Class
End Namespace
