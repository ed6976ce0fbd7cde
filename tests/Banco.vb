''' <summary>
''' Reads the site's database with psql, for what no page shows (statuses of addresses and contacts,
''' stock, payments).
''' </summary>
Public Class Banco
    Public Shared Function Valor(sql As String) As String
        Dim info As New ProcessStartInfo("psql", "-h 127.0.0.1 -U loja -d loja -tAc """ & sql & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        info.EnvironmentVariables("PGPASSWORD") = "loja"
        Using psql = Process.Start(info)
            Dim saida = psql.StandardOutput.ReadToEnd().Trim()
            psql.WaitForExit()
            Return saida
        End Using
    End Function
End Class
