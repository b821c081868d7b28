''' <summary>
''' The start that the host program creates: it hands on its one tagged string, e.g.
''' "&lt;CTYPE&gt;MYSQL&lt;/CTYPE&gt;&lt;CSTR&gt;...&lt;/CSTR&gt;&lt;CID&gt;1&lt;/CID&gt;&lt;BID&gt;1&lt;/BID&gt;...", and shows the form.
''' </summary>
Public Class Startup
    Public Sub ShowForm(ByVal s_formtag As String)
        Para2Var(s_formtag)
        InitSetup()
        InitUser()
        InitBranch()
        Dim frm As New GLChrtDetl
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class
