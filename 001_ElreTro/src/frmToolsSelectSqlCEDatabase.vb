''' <summary>
''' Lets the user point the tool at the database file. frmMain.GetDB shows it for as long as the
''' database cannot be opened and queried.
''' </summary>
Public Class frmToolsSelectSqlCEDatabase

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        OpenFileDialog1.Filter = "SQL Server Compact database (*.sdf)|*.sdf"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            txtDatabasePath.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Keeps the connection string that LoadPublicVars built, with the chosen file as its Data
    ''' Source. GetDB then checks it again.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        strPublicConnectionString = System.Text.RegularExpressions.Regex.Replace(strPublicConnectionString, "Data Source=[^;]*", "Data Source=" & txtDatabasePath.Text.Replace("$", "$$"))
        Me.Close()
    End Sub

    ''' <summary>
    ''' GetDB's loop has no other way out, so Exit ends the program.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        End
    End Sub

End Class
