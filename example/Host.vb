' The host's part, and no more: it hands its first argument, the tagged string, to the start.
Module Host
    Sub Main(ByVal args() As String)
        Dim start As New GLCHRTDETL.Startup
        start.ShowForm(args(0))
    End Sub
End Module
