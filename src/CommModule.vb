Module CommModule
    Public dsnCompType As String
    Public dsnCompStr As String

    ''' <summary>
    ''' The text between the two tags, e.g. GetElement("&lt;CID&gt;2&lt;/CID&gt;", "&lt;CID&gt;", "&lt;/CID&gt;")
    ''' gives "2"; "" where either tag is absent.
    ''' </summary>
    Public Function GetElement(ByVal m_text As String, ByVal m_starttag As String, ByVal m_endtag As String) As String
        Dim mStart As Integer = InStr(m_text, m_starttag)
        If mStart <= 0 Then Return ""
        mStart = mStart + Len(m_starttag)
        Dim mEnd As Integer = InStr(mStart, m_text, m_endtag)
        If mEnd <= 0 Then Return ""
        Return Mid(m_text, mStart, mEnd - mStart)
    End Function
    ''' <summary>
    ''' The query's rows; an empty table on an error, whose text is left in sErrMessage.
    ''' </summary>
    Public Function getdata(ByVal m_comptype As String, ByVal m_compstr As String, ByVal m_query As String) As DataTable
        Dim dtl As New DataTable
        Try
            Using conn As New MySqlConnection(m_compstr)
                Dim da As New MySqlDataAdapter(m_query, conn)
                da.Fill(dtl)
            End Using
        Catch ex As Exception
            sErrMessage = ex.Message
            dtl = New DataTable
        End Try
        Return dtl
    End Function
    ''' <summary>
    ''' The first column of the first row; "" where there is no row or it is null.
    ''' </summary>
    Public Function getitem(ByVal m_comptype As String, ByVal m_compstr As String, ByVal m_query As String) As String
        Dim dtl As DataTable = getdata(m_comptype, m_compstr, m_query)
        If dtl.Rows.Count <= 0 Then Return ""
        If IsDBNull(dtl.Rows(0).Item(0)) Then Return ""
        Return dtl.Rows(0).Item(0).ToString
    End Function
    ''' <summary>
    ''' Runs the statement: "" on success, else the error message.
    ''' </summary>
    Public Function exec_sql(ByVal m_comptype As String, ByVal m_compstr As String, ByVal m_sql As String) As String
        Try
            Using conn As New MySqlConnection(m_compstr)
                conn.Open()
                Dim cmd As New MySqlCommand(m_sql, conn)
                cmd.ExecuteNonQuery()
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
    ''' <summary>
    ''' True where m_table has a row that meets m_cond, e.g. "acctcode='1010001' ".
    ''' </summary>
    Public Function check_tranexist(ByVal m_comptype As String, ByVal m_compstr As String, ByVal m_table As String, ByVal m_cond As String) As Boolean
        Return getdata(m_comptype, m_compstr, "select 1 from " & m_table & " where " & m_cond & " limit 1").Rows.Count > 0
    End Function
    ''' <summary>
    ''' Lookup window for m_helpid "brancode": the live branches, m_value's branch selected; Enter or a
    ''' double-click returns the chosen brancode, Esc or closing returns "".
    ''' </summary>
    Public Function HelpShow(ByVal m_helpid As String, ByVal m_formname As String, ByVal m_text As String, ByVal m_field As String, ByVal m_value As Object, ByVal m_cond As String) As String
        Dim mResult As String = ""
        Dim frm As New Form
        Dim lst As New ListView
        frm.Text = "Branches"
        frm.KeyPreview = True
        frm.StartPosition = FormStartPosition.CenterParent
        lst.Dock = DockStyle.Fill
        lst.View = View.Details
        lst.FullRowSelect = True
        lst.MultiSelect = False
        lst.HideSelection = False
        lst.Columns.Add("Code", 60)
        lst.Columns.Add("Description", 220)
        For Each row As DataRow In GetBranches().Rows
            Dim item As ListViewItem = lst.Items.Add(row("brancode").ToString)
            item.SubItems.Add(IIf(IsDBNull(row("brandesc")), "", row("brandesc")))
            If Val(row("brancode")) = Val(m_value) Then item.Selected = True : item.Focused = True
        Next
        frm.Controls.Add(lst)
        AddHandler lst.ItemActivate, Sub()
                                         mResult = lst.SelectedItems(0).Text
                                         frm.Close()
                                     End Sub
        AddHandler frm.KeyDown, Sub(sender As Object, e As KeyEventArgs)
                                    If e.KeyCode = Keys.Escape Then frm.Close()
                                End Sub
        frm.ShowDialog()
        frm.Dispose()
        Return mResult
    End Function
End Module
