' Test helpers: the test database, the tagged string, and a driver that runs the start as the host
' does and answers the windows (message boxes, lookups, file dialogs) that open over the form.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Driver
    Public Const ConnStr As String = "Server=localhost;Database=glchrtdetl_test;Uid=glchrtdetl;Pwd=glchrtdetl;SslMode=None"
    Public Messages As New List(Of String)
    Public Dialogs As New Queue(Of Action(Of Form))

    Public Function Tags(Optional ByVal access As String = "11111", Optional ByVal fpar As String = "CUSTOMERS") As String
        Return "<CTYPE>MYSQL</CTYPE><CSTR>" & ConnStr & "</CSTR><CID>12</CID><BID>1</BID><UID>tester</UID>" &
            "<MDES>Customers</MDES><FPAR>" & fpar & "</FPAR><ACCESS>" & access & "</ACCESS>"
    End Function

    Public Sub ResetData()
        Messages.Clear()
        Sql(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data.sql")))
    End Sub

    ' Runs a statement; returns the first column of the first row.
    Public Function Sql(ByVal query As String, ParamArray values() As Object) As Object
        Using conn As New MySqlConnection(ConnStr)
            conn.Open()
            Dim cmd As New MySqlCommand(query, conn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' Runs the start with the tags and hands the active form to each step, one timer tick apart, so
    ' that the form's own message loop handles the keys a step sends; then closes the form. Each
    ' window that opens over it gets, once active, the next action of Dialogs (by default: OK).
    ' True where the form closed itself after the last step.
    Public Function Run(ByVal s_formtag As String, ParamArray steps() As Action(Of GLChrtDetl)) As Boolean
        Dim failure As Exception = Nothing
        Dim closedItself As Boolean = True
        Dim done As Integer = 0
        Dim handled As New List(Of Form)
        Dim stepTimer As New Timer With {.Interval = 100}
        Dim dialogTimer As New Timer With {.Interval = 50}
        AddHandler stepTimer.Tick, Sub()
                                       Dim frm As GLChrtDetl = Application.OpenForms.OfType(Of GLChrtDetl).FirstOrDefault()
                                       If frm Is Nothing OrElse Form.ActiveForm IsNot frm Then Exit Sub
                                       If done = steps.Length OrElse failure IsNot Nothing Then
                                           closedItself = False
                                           frm.Close()
                                           Exit Sub
                                       End If
                                       stepTimer.Stop()
                                       Try
                                           steps(done)(frm)
                                       Catch ex As Exception
                                           failure = ex
                                       End Try
                                       done = done + 1
                                       stepTimer.Start()
                                   End Sub
        AddHandler dialogTimer.Tick, Sub()
                                         For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                             If TypeOf f Is GLChrtDetl OrElse Form.ActiveForm IsNot f OrElse handled.Contains(f) Then Continue For
                                             handled.Add(f)
                                             Try
                                                 If Dialogs.Count > 0 Then Dialogs.Dequeue()(f) Else Reply(DialogResult.OK)(f)
                                             Catch ex As Exception
                                                 failure = ex
                                                 f.Close()
                                             End Try
                                         Next
                                     End Sub
        stepTimer.Start()
        dialogTimer.Start()
        Call New Startup().ShowForm(s_formtag)
        stepTimer.Dispose()
        dialogTimer.Dispose()
        Dialogs.Clear()
        If failure IsNot Nothing Then Throw New Exception(failure.ToString, failure)
        Return closedItself
    End Function

    ' Answers a message box, keeping its text in Messages.
    Public Function Reply(ByVal answer As DialogResult) As Action(Of Form)
        Return Sub(f)
                   Messages.Add(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                   f.DialogResult = answer
               End Sub
    End Function

    ' Answers the file dialog: saves as fileName, or cancels where it is "".
    Public Function SaveAs(ByVal fileName As String) As Action(Of Form)
        Return Sub(f)
                   If fileName = "" Then
                       Find(Of Button)(f).First(Function(b) b.Text = "Cancel").PerformClick()
                   Else
                       Find(Of ComboBox)(f).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                       Find(Of Button)(f).First(Function(b) b.Text = "Save").PerformClick()
                   End If
               End Sub
    End Function

    Public Function Find(Of T As Control)(ByVal parent As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then found.Add(c)
            found.AddRange(Find(Of T)(c))
        Next
        Return found
    End Function

    ' A double-click on the grid's row, as the user makes it.
    Public Sub DoubleClickRow(ByVal frm As GLChrtDetl, ByVal index As Integer)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.GridFind, {New DataGridViewCellEventArgs(0, index)})
    End Sub

    ' Keys as the keyboard sends them, to the active window.
    Public Sub Press(ByVal keys As String)
        Process.Start("xdotool", "key " & keys).WaitForExit()
    End Sub

    ' A click of the mouse at x, y of the control.
    Public Sub Click(ByVal control As Control, ByVal x As Integer, ByVal y As Integer)
        Dim at As Point = control.PointToScreen(New Point(x, y))
        Process.Start("xdotool", "mousemove --sync " & at.X & " " & at.Y & " click 1").WaitForExit()
    End Sub

    Public Function Items(ByVal combo As ComboBox) As String
        Return String.Join(",", combo.Items.Cast(Of Object).Select(Function(i) combo.GetItemText(i)))
    End Function

    ' The grid's account codes.
    Public Function Listed(ByVal frm As GLChrtDetl) As String
        Return String.Join(",", frm.GridFind.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
    End Function
End Module
