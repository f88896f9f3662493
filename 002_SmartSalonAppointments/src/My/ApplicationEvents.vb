Namespace My

    Partial Friend Class MyApplication

        'IsSingleInstance makes Run first try to hand over to a running instance over a named pipe.
        'Under Mono, when that try times out, the first window system call after it sometimes cannot
        'open the X display and the program ends before the splash. Creating the synchronization
        'context here, before Run, opens the display first.
        Shared Sub New()
            Dim objContext As New System.Windows.Forms.WindowsFormsSynchronizationContext
        End Sub

    End Class

End Namespace
