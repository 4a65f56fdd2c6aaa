''' <summary>Reads the transfers that the site wrote to one of start.sh's databases.</summary>
Public Module Transfers
    Public Function Rows(ByVal database As String, ByVal table As String, ByVal remarks As String) As DataTable
        Dim result As New DataTable
        Using adapter As New MySqlDataAdapter("SELECT * FROM " & table & " WHERE Remarks = @Remarks", "Server=127.0.0.1;Database=" & database & ";User ID=helpdesk;Password=helpdesk")
            adapter.SelectCommand.Parameters.AddWithValue("@Remarks", remarks)
            adapter.Fill(result)
        End Using
        Return result
    End Function
End Module
