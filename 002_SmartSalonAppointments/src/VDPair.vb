''' <summary>
''' A value with the text that lists and combo boxes show for it, such as a row's ID with its name.
''' </summary>
Public Class VDPair
    Public Value As Object
    Public Description As String

    Public Sub New(ByVal Value As Object, ByVal Description As String)
        Me.Value = Value
        Me.Description = Description
    End Sub

    Public Overrides Function ToString() As String
        Return Description
    End Function
End Class
