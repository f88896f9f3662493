Imports System.Data.SqlServerCe

''' <summary>
''' Lists this program's service categories, each in its colour, for reference while booking.
''' </summary>
Public Class frmApptsCategoryReference

    ''' <summary>
    ''' Escape triggers btnClose through CancelButton, and the list is cleared first so only rows
    ''' read in this load are shown.
    ''' </summary>
    Private Sub frmApptsCategoryReference_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CancelButton = btnClose
        ListView1.Items.Clear()
        Try
            Dim cn As New SqlCeConnection(strPublicConnectionString)
            cn.Open()
            ' AppID LIKE with the ID wrapped in % matches any row whose AppID contains
            ' strPublicAppID anywhere, so categories stored for several programs also appear here.
            Dim cmd As New SqlCeCommand("select CategoryName, Color from ServiceCategoriesMain where AppID LIKE @AppID order by CategoryName", cn)
            cmd.Parameters.AddWithValue("@AppID", "%" & strPublicAppID & "%")
            Dim dr As SqlCeDataReader = cmd.ExecuteReader()
            Do While dr.Read()
                Dim objItem As ListViewItem = ListView1.Items.Add("" & dr("CategoryName"))
                ' "" & turns a null Color into "", Val of that is 0, and FromArgb(0) is a fully
                ' transparent colour.
                objItem.BackColor = Color.FromArgb(Val("" & dr("Color")))
            Loop
            dr.Close()
            cn.Close()
        Catch ex As Exception
            strPublicProcedureName = System.Reflection.MethodBase.GetCurrentMethod.Name
            LogError(Me.Name.ToString & ": " & strPublicProcedureName & ": " & ex.Message & " ")
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
