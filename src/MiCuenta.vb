Imports MySqlConnector

''' <summary>
''' The pilot's account: the cuentas entries, newest first, and their sum as the balance.
''' </summary>
Public Class MiCuenta
    Private Sub MiCuenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.DataSource = Consultar("SELECT FROM_UNIXTIME(timereport) AS fecha,concepto,valor FROM cuentas WHERE userID = @userID ORDER BY timereport DESC",
                                             New MySqlParameter("@userID", UserID))
        Label1.Text = "Saldo: " & Consultar("SELECT COALESCE(SUM(valor),0) FROM cuentas WHERE userID = @userID", New MySqlParameter("@userID", UserID))(0)(0).ToString
    End Sub
End Class
