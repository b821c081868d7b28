Imports System.IO
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports MySql.Data.MySqlClient

Public Class GLChrtDetl
    ''' <summary>
    ''' Used as a two-state flag: vbEmpty (0) means no record is loaded, and vbNull (1) means the
    ''' account code in acctcode should be read from glaccts. Tests such as CurRec &gt; 0 rely on
    ''' these numeric values.
    ''' </summary>
    Dim ActiInit As VariantType
    Dim CurRec As VariantType
    ''' <summary>
    ''' Mode flag: vbEmpty (0) is browse mode and vbNull (1) is new or edit mode. ActiForm,
    ''' ButtRefr, RefrForm, sperdesc_SelectedIndexChanged and cmdSwBranch_Click all branch on it, so
    ''' it must be set before they are called.
    ''' </summary>
    Dim AddMode As VariantType
    ''' <summary>
    ''' Count of validation or SQL failures in the current save or delete. It is reset to vbEmpty
    ''' (0) at the start of each attempt.
    ''' </summary>
    Dim misErrors As VariantType
    Dim mQuery As String
    Dim MaxCode As VariantType
    Dim CurrCode As VariantType
    ''' <summary>
    ''' Holds the result of the last FindNow query and is the source bound to GridFind.
    ''' </summary>
    Dim dtFindHelpData As DataTable
    Dim mFindQuery As String
    Dim mFindCond As String
    Dim mCtrlCode As String
    Dim mErrMessage As String
    ''' <summary>
    ''' Rights flags taken from the first four characters of sAccess on load. ButtRefr reads them to
    ''' enable the New, Edit and Delete buttons.
    ''' </summary>
    Dim AlowAdd As Boolean
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean
    ''' <summary>
    ''' Enter is turned into Tab for text boxes, combo boxes and date pickers so the user moves to
    ''' the next field. Returning True stops the form from also handling Enter, for example as an
    ''' accept button. Every other key, and Enter on other controls, goes to the base handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' The key is read from the message's WParam, not from keyData, so modifier bits that
        ' keyData would carry are not part of the comparison.
        Dim nCode As Keys = CType(msg.WParam.ToInt32, Keys)

        Select Case nCode
            Case Keys.Enter
                Dim nCtrl As String = Me.ActiveControl.GetType.Name.ToUpper
                Select Case nCtrl
                    Case "TextBox".ToUpper
                        System.Windows.Forms.SendKeys.Send("{tab}")
                        Return True
                    Case "ComboBox".ToUpper
                        System.Windows.Forms.SendKeys.Send("{tab}")
                        Return True
                    Case "DateTimePicker".ToUpper
                        System.Windows.Forms.SendKeys.Send("{tab}")
                        Return True
                    Case Else
                        Return MyBase.ProcessCmdKey(msg, keyData)
                End Select
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function

    ''' <summary>
    ''' Sets the caption and access rights, shows the current branch, binds the three lists, then
    ''' starts in browse mode with the find grid filled and the detail fields cleared.
    ''' </summary>
    Private Sub GLChrtDetl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sVersion As String = ""
        Dim versionInfo As FileVersionInfo
        Dim fileName As String = Me.GetType.Assembly.GetName().Name
        Dim brancode As Integer
        Dim branchname As String
        ' The version shown in the caption comes from the DLL named after this assembly in
        ' sComponentPath. If that file does not exist, sVersion stays empty and the caption ends
        ' in "Ver. ".
        fileName = fileName & ".dll"
        If File.Exists(sComponentPath & "\" & fileName) Then
            versionInfo = FileVersionInfo.GetVersionInfo(sComponentPath & "\" & fileName)
            sVersion = versionInfo.FileVersion.ToString
        End If
        Me.Text = sMenudesc & " @ " & sCompName & " (" & sUserId & ") Ver. " & sVersion
        ' A non-empty Tag fixes the account type. ActiForm then hides the type list and
        ' cmdsav_Click saves Tag as accttype.
        Me.Tag = sFormpara

        ' Each position of sAccess is one right. For example, "1101" allows add, edit and print
        ' but not delete. A string shorter than four characters leaves the missing rights False.
        AlowAdd = Mid(sAccess, 1, 1) = "1"
        AlowEdt = Mid(sAccess, 2, 1) = "1"
        AlowDel = Mid(sAccess, 3, 1) = "1"
        AlowPrnt = Mid(sAccess, 4, 1) = "1"

        cmdSwBranch.Visible = True
        cmdSwBranch.Text = sBranCode & " - " & sBranDesc
        Me.brancode.Text = sBranCode
        ' The local variable brancode shadows the form's brancode control, so the control is
        ' always reached through Me.
        brancode = Val(Me.brancode.Text)
        branchname = getitem(dsnCompType, dsnCompStr, "select brandesc from adbranches where brancode=" & Val(Me.brancode.Text) & "")
        cmdSwBranch.Text = brancode & " - " & branchname


        BindAcctType()
        BindSalePersons()
        BindCtrlAccounts()
        ' The flags are reset before FindNow, RefrForm and ActiForm because all three read them to
        ' decide what to show.
        ActiInit = vbEmpty
        CurRec = vbEmpty
        AddMode = vbEmpty
        FindNow()
        acctcode.Text = ""
        RefrForm()
        ActiForm()

    End Sub

    ''' <summary>
    ''' Fills the control-account list from GetCtrlAccounts using the form parameter. Its selected
    ''' value becomes ctrlcode, which filters the grid and forms the prefix of new account codes.
    ''' </summary>
    Private Sub BindCtrlAccounts()
        Dim tdata0 As DataTable = GetCtrlAccounts(sFormpara)

        ctrldesc.DisplayMember = "ctrldesc"
        ctrldesc.ValueMember = "ctrlcode"
        ctrldesc.DataSource = tdata0.DefaultView
        ' The first row is selected only when the table has rows. An empty table leaves the list
        ' with no selection.
        If tdata0.Rows.Count < 1 Then
        Else
            ctrldesc.SelectedIndex = 0
        End If
    End Sub

    Private Sub BindAcctType()
        Dim tdata0 As DataTable = GetAcctType()

        accttype.DisplayMember = "accttype"
        accttype.ValueMember = "accttype"
        accttype.DataSource = tdata0.DefaultView
        If tdata0.Rows.Count <= 0 Then
        Else
            accttype.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' The sales-person list is filtered by the branch in the brancode control at the time of
    ''' binding. It shows acctdesc and returns acctcode as the value.
    ''' </summary>
    Private Sub BindSalePersons()
        Dim tdata0 As DataTable = GetSalePersons(Me.brancode.Text)

        sperdesc.DisplayMember = "acctdesc"
        sperdesc.ValueMember = "acctcode"
        sperdesc.DataSource = tdata0.DefaultView
        If tdata0.Rows.Count < 1 Then
        Else
            sperdesc.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Clears the detail fields in browse mode or for a new record, then reloads them from glaccts
    ''' only when CurRec marks a loaded record. In edit mode (AddMode and CurRec both vbNull) the
    ''' whole block is skipped, so the values already on screen stay as they are.
    ''' </summary>
    Private Sub RefrForm()
        If (AddMode = vbEmpty) Or (AddMode = vbNull And CurRec = vbEmpty) Then
            acctdesc.Text = ""
            contpers.Text = ""
            address.Text = ""
            telno.Text = ""
            mobileno.Text = ""
            emailid.Text = ""
            Inactive.Checked = False
            spercode.Text = ""
            sperdesc.SelectedIndex = -1
            creddays.Text = 0
            vatno.Text = ""
            ' For a new record or an empty selection CurRec is vbEmpty (0), so the fields stay
            ' blank and no query runs.
            If CurRec <= 0 Then Exit Sub
            mQuery = "select * from glaccts where brancode=" & Val(Me.brancode.Text) & " and acctcode='" & Me.acctcode.Text & "' "
            Dim tdata0 As DataTable = getdata(dsnCompType, dsnCompStr, mQuery)
            If tdata0.Rows.Count >= 1 Then
                acctdesc.Text = IIf(IsDBNull(tdata0.Rows(0)("acctdesc")), "", tdata0.Rows(0)("acctdesc"))
                contpers.Text = IIf(IsDBNull(tdata0.Rows(0)("contpers")), "", tdata0.Rows(0)("contpers"))
                address.Text = IIf(IsDBNull(tdata0.Rows(0)("address")), "", tdata0.Rows(0)("address"))
                telno.Text = IIf(IsDBNull(tdata0.Rows(0)("telno")), "", tdata0.Rows(0)("telno"))
                mobileno.Text = IIf(IsDBNull(tdata0.Rows(0)("mobileno")), "", tdata0.Rows(0)("mobileno"))
                emailid.Text = IIf(IsDBNull(tdata0.Rows(0)("emailid")), "", tdata0.Rows(0)("emailid"))

                If IsDBNull(tdata0.Rows(0)("inactive")) Then
                    Inactive.Checked = False
                Else
                    ' Any stored value above zero counts as inactive, and zero, negatives or NULL
                    ' leave the box unchecked.
                    If tdata0.Rows(0)("inactive") <= 0 Then
                        Inactive.Checked = False
                    Else
                        Inactive.Checked = True
                    End If
                End If

                ' A NULL creddays or vatno keeps the blank or zero value set above.
                If IsDBNull(tdata0.Rows(0)("creddays")) Then
                Else
                    creddays.Text = Val(tdata0.Rows(0)("creddays"))
                End If

                If IsDBNull(tdata0.Rows(0)("vatno")) Then
                Else
                    vatno.Text = tdata0.Rows(0)("vatno")
                End If
                ' Errors are ignored for these three assignments, so a failure on one, such as a
                ' column missing from the row, moves on to the next instead of stopping the load.
                ' Error handling is restored right after.
                On Error Resume Next
                spercode.Text = IIf(IsDBNull(tdata0.Rows(0)("spercode")), "", tdata0.Rows(0)("spercode"))
                sperdesc.Text = IIf(IsDBNull(tdata0.Rows(0)("sperdesc")), "", tdata0.Rows(0)("sperdesc"))
                accttype.Text = IIf(IsDBNull(tdata0.Rows(0)("accttype")), "", tdata0.Rows(0)("accttype"))
                On Error GoTo 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets which fields can be edited from AddMode and refreshes the buttons. acctcode is
    ''' read-only in both modes because the code is generated or chosen, never typed.
    ''' </summary>
    Private Sub ActiForm()
        ButtRefr()

        ' The sales person, credit days and VAT number are editable only while AddMode is vbNull
        ' (1).
        If AddMode >= 1 Then sperdesc.Enabled = True Else sperdesc.Enabled = False
        If AddMode < 1 Then creddays.ReadOnly = True Else creddays.ReadOnly = False
        If AddMode < 1 Then vatno.ReadOnly = True Else vatno.ReadOnly = False
        If Len(Trim(Me.Tag)) > 0 Then
            txtaccttype.Visible = False
            accttype.Visible = False
        Else
            txtaccttype.Visible = True
            accttype.Visible = True
        End If
        If AddMode = vbEmpty Then
            Cntr.Enabled = True
            Me.acctcode.ReadOnly = True
            Me.acctdesc.ReadOnly = True
            Me.contpers.ReadOnly = True
            Me.address.ReadOnly = True
            Me.telno.ReadOnly = True
            Me.mobileno.ReadOnly = True
            Me.emailid.ReadOnly = True
            Me.Inactive.Enabled = False
            Me.accttype.Enabled = False
        Else
            Cntr.Enabled = True
            Me.acctcode.ReadOnly = True
            Me.acctcode.TabStop = False
            Me.acctdesc.ReadOnly = False
            Me.contpers.ReadOnly = False
            Me.address.ReadOnly = False
            Me.telno.ReadOnly = False
            Me.mobileno.ReadOnly = False
            Me.emailid.ReadOnly = False
            Me.Inactive.Enabled = True
            Me.accttype.Enabled = True
            ' Focus moves to the description because it is the first field that save checks.
            Me.acctdesc.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Everything except Exit is disabled first, and then the current mode enables its buttons. In
    ''' browse mode the access rights apply. Edit also needs a loaded record (CurRec &gt; 0), and
    ''' the branch switch is allowed only in browse mode.
    ''' </summary>
    Private Sub ButtRefr()
        cmdNew.Enabled = False
        cmdEdt.Enabled = False
        cmdSav.Enabled = False
        cmdRev.Enabled = False
        cmdExt.Enabled = True
        cmdDel.Enabled = False
        cmdSwBranch.Enabled = False

        If AddMode = vbEmpty Then
            cmdSwBranch.Enabled = True
            cmdNew.Enabled = AlowAdd
            cmdEdt.Enabled = AlowEdt And CurRec > 0
            cmdDel.Enabled = AlowDel And CurRec <> vbEmpty
            cmdSav.Enabled = False
            cmdRev.Enabled = False
            cmdExt.Enabled = True
        Else
            cmdSav.Enabled = True
            cmdRev.Enabled = True
        End If
    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        ' The marker "**NEW**" tells cmdsav_Click to generate a new code. Because CurRec is
        ' vbEmpty, RefrForm clears the fields without querying.
        Me.acctcode.Text = "**NEW**"
        CurRec = vbEmpty
        AddMode = vbNull
        RefrForm()
        ActiForm()
    End Sub

    ''' <summary>
    ''' Switches to edit mode on the record already shown. RefrForm is not called, so the loaded
    ''' values stay on screen to be changed.
    ''' </summary>
    Private Sub cmdEdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdt.Click
        sAuthPwd = False
        AddMode = vbNull
        CurRec = vbNull
        ActiForm()
    End Sub

    ''' <summary>
    ''' Validates the entry, generates a code for a new account, makes sure a glaccts row exists for
    ''' that code, and then writes every field with one UPDATE. On success the form returns to
    ''' browse mode with the grid refreshed. New and edited records share the same path.
    ''' </summary>
    Private Sub cmdsav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSav.Click
        Dim odata, cdata As DataTable
        Dim ordscr As VariantType
        Dim goAhead As Boolean


        ' Apostrophes are removed because the values are placed inside single-quoted SQL literals
        ' below, and a stray quote would end the literal early.
        acctcode.Text = Trim(Replace(acctcode.Text, "'", ""))
        acctdesc.Text = Trim(Replace(acctdesc.Text, "'", ""))
        contpers.Text = Trim(Replace(contpers.Text, "'", ""))
        address.Text = Trim(Replace(address.Text, "'", ""))
        telno.Text = Trim(Replace(telno.Text, "'", ""))
        mobileno.Text = Trim(Replace(mobileno.Text, "'", ""))
        emailid.Text = Trim(Replace(emailid.Text, "'", ""))
        vatno.Text = Trim(Replace(vatno.Text, "'", ""))
        spercode.Text = sperdesc.SelectedValue
        ' A blank sales-person text also clears the code, so no code is saved without a name.
        If Len(Trim(sperdesc.Text)) <= 0 Then spercode.Text = ""
        ctrlcode.Text = ctrldesc.SelectedValue
        misErrors = vbEmpty

        ' Each check runs only while misErrors is zero, so the user sees only the first problem
        ' found.
        If misErrors <= 0 And Len(Trim(Me.acctdesc.Text)) <= 0 Then
            ordscr = MsgBox("Descripton not properly entered!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Len(Trim(Me.accttype.Text)) <= 0 Then
            ordscr = MsgBox("Type not properly entered!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Val(Me.ctrlcode.Text) <= 0 Then
            ordscr = MsgBox("Invalid Control Code Selected/Entered!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors > 0 Then
            Me.acctdesc.Focus()
            Exit Sub
        End If

        ' Looks for another live account in the same branch with the same description. A match
        ' counts as a duplicate only when its first row has a control code.
        mQuery = "select * from glaccts where (iscancel is null or iscancel<=0) and brancode=" & Val(Me.brancode.Text) & " and acctdesc='" & Me.acctdesc.Text & "' and acctcode<>'" & Me.acctcode.Text & "' "
        cdata = getdata(dsnCompType, dsnCompStr, mQuery)
        If (cdata.Rows.Count >= 1) Then
            If IsDBNull(cdata.Rows(0)("ctrlcode")) Then
            Else
                ordscr = MsgBox("Duplicate Description not acceptable, it is already exist!", MsgBoxStyle.OkOnly, "WARNING")
                misErrors = misErrors + 1
            End If
        End If
        If misErrors > 0 Then
            Me.acctdesc.Focus()
            Exit Sub
        End If

        ' A code is generated when acctcode is not numeric or is the "**NEW**" marker. The LIKE
        ' pattern adds four underscores, each matching exactly one character, to the control code.
        ' For example, control code 12 with a highest existing code of 120007 gives 120008. With
        ' no match the base is 120000, so the result is 120001.
        If Val(Me.acctcode.Text) <= 0 Or Trim(Me.acctcode.Text) = "**NEW**" Then
            mQuery = "Select max(acctcode) as MaxCode From glaccts where "
            mQuery = mQuery & "brancode=" & Val(Me.brancode.Text) & " and acctcode like '" & Trim(Me.ctrlcode.Text) & "____' "
            Dim tdata0 As DataTable = getdata(dsnCompType, dsnCompStr, mQuery)
            If tdata0.Rows.Count <= 0 Then
                Me.acctcode.Text = Trim(Me.ctrlcode.Text) & "0000"
            Else
                If Not IsDBNull(tdata0.Rows(0)("MaxCode")) Then
                    Me.acctcode.Text = tdata0.Rows(0)("MaxCode")
                Else
                    Me.acctcode.Text = Trim(Me.ctrlcode.Text) & "0000"
                End If
            End If
            If Len(Trim(acctcode.Text)) <= 0 Then Me.acctcode.Text = Trim(Me.ctrlcode.Text) & "0000"
            ' Format pads the incremented number to at least six digits, so a base of 50000
            ' becomes "050001".
            Me.acctcode.Text = Format(Val(Me.acctcode.Text) + 1, "000000")
        End If
        goAhead = True
        mQuery = "Select acctcode from glaccts where brancode=" & Val(Me.brancode.Text) & " and acctcode='" & Me.acctcode.Text & "' "
        odata = getdata(dsnCompType, dsnCompStr, mQuery)
        ' Only the key and audit columns are inserted when the code does not exist yet. The UPDATE
        ' below then fills the remaining fields, so an edit skips straight to the UPDATE.
        If odata.Rows.Count <= 0 Then
            mQuery = "Insert Into glaccts"
            mQuery = mQuery & "(brancode,acctcode,iscancel,cancuser,cancdttm,entruser,entrdttm) "
            mQuery = mQuery & "values(" & Val(Me.brancode.Text) & ",'" & Me.acctcode.Text & "',"
            mQuery = mQuery & "0,'','','" & sUserId & "','" & Format(Now, "yyyy/MM/dd") & "'"
            mQuery = mQuery & ")"
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
            ' exec_sql reports failure as a non-empty message. The message and the query are
            ' shown, and save stops in the current mode so the user can retry.
            If Len(Trim(mErrMessage)) > 0 Then
                goAhead = False
                MsgBox(mErrMessage & " - " & mQuery)
                Exit Sub
            End If
        End If
        If goAhead Then
            mQuery = "Update glaccts Set "
            mQuery = mQuery & "ctrlcode='" & Trim(ctrldesc.SelectedValue) & "',"
            mQuery = mQuery & "acctdesc='" & Me.acctdesc.Text & "',"
            mQuery = mQuery & "contpers='" & Me.contpers.Text & "',"
            mQuery = mQuery & "address='" & Me.address.Text & "',"
            mQuery = mQuery & "telno='" & Me.telno.Text & "',"
            mQuery = mQuery & "mobileno='" & Me.mobileno.Text & "',"
            mQuery = mQuery & "emailid='" & Me.emailid.Text & "',"
            mQuery = mQuery & "vatno='" & Me.vatno.Text & "',"
            ' When the form was opened with a parameter, that parameter is saved as the account
            ' type in place of the hidden list.
            If Len(Trim(Me.Tag)) > 0 Then
                mQuery = mQuery & "accttype='" & Me.Tag & "',"
            Else
                mQuery = mQuery & "accttype='" & Me.accttype.Text & "',"
            End If
            mQuery = mQuery & "creddays=" & Val(Me.creddays.Text) & ","
            mQuery = mQuery & "spercode='" & Me.spercode.Text & "',"
            mQuery = mQuery & "sperdesc='" & Trim(Replace(Me.sperdesc.Text, "'", "")) & "',"
            mQuery = mQuery & "inactive=" & IIf(Me.Inactive.Checked = True, "1", "0") & ","
            mQuery = mQuery & "ctrldetl=2,"
            ' Saving also clears any cancellation, so a cancelled row with the same code comes
            ' back as live.
            mQuery = mQuery & "iscancel=0,cancuser='',cancdttm='',"
            mQuery = mQuery & "updtuser='" & sUserId & "',"
            mQuery = mQuery & "updtdttm='" & Format(Now, "yyyy/MM/dd HH:mm") & "' "
            mQuery = mQuery & "Where brancode=" & Val(Me.brancode.Text) & " and acctcode='" & Me.acctcode.Text & "' "

            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(mErrMessage)) > 0 Then
                goAhead = False
                MsgBox(mErrMessage & " - " & mQuery)
                Exit Sub
            End If
        End If

        If Not goAhead Then Exit Sub

        AddMode = vbEmpty
        CurRec = vbEmpty
        FindNow()
        RefrForm()
        ActiForm()
    End Sub

    ''' <summary>
    ''' Discards the current entry and returns to browse mode with an empty selection and a
    ''' refreshed grid.
    ''' </summary>
    Private Sub cmdrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRev.Click
        CurRec = vbEmpty
        AddMode = vbEmpty
        Me.acctcode.Text = ""
        FindNow()
        RefrForm()
        ActiForm()
    End Sub

    ''' <summary>
    ''' Does the same reset as cmdrev_Click, for the refresh button.
    ''' </summary>
    Private Sub cmdrefr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        CurRec = vbEmpty
        AddMode = vbEmpty
        acctcode.Text = ""
        FindNow()

        RefrForm()
        ActiForm()
    End Sub

    ''' <summary>
    ''' Changing the control account refilters the grid to that control's accounts.
    ''' </summary>
    Private Sub ctrldesc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrldesc.SelectedIndexChanged
        ctrlcode.Text = ctrldesc.SelectedValue
        FindNow()
    End Sub

    Private Sub Find_Now_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Find_Now.Click
        FindNow()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid query for the current branch and control account, hiding cancelled rows.
    ''' The two find boxes, when not blank, add substring filters on description and code. In browse
    ''' mode it also clears acctcode so that no stale selection remains.
    ''' </summary>
    Private Sub FindNow()
        If AddMode = vbEmpty Then acctcode.Text = ""
        ' SelectedValue can be Nothing before the list is bound, so errors here are ignored and
        ' ctrlcode keeps its old text.
        On Error Resume Next
        ctrlcode.Text = Trim(ctrldesc.SelectedValue)
        On Error GoTo 0

        mFindQuery = "select a.AcctCode,a.AcctDesc,a.CtrlCode,b.CtrlDesc "
        mFindQuery = mFindQuery & "from (glaccts a "
        mFindQuery = mFindQuery & "left join glcontrols b on b.ctrlcode=a.ctrlcode) "
        mFindQuery = mFindQuery & "where (a.iscancel is null or a.iscancel<=0) and a.brancode=" & Val(Me.brancode.Text) & " and a.ctrlcode='" & Trim(Me.ctrlcode.Text) & "' "

        ' Len is used as a condition, so any non-zero length counts as True.
        If Len(Trim(FindStr.Text)) Then
            mFindQuery = mFindQuery & "and a.acctdesc like '%" & Replace(Trim(FindStr.Text), "'", "") & "%' "
        End If

        If Len(Trim(findcode.Text)) Then
            mFindQuery = mFindQuery & "and a.acctcode like '%" & Replace(Trim(findcode.Text), "'", "") & "%' "
        End If

        mFindQuery = mFindQuery & "order by a.acctcode "
        dtFindHelpData = getdata(dsnCompType, dsnCompStr, mFindQuery)
        GridFind.DataSource = dtFindHelpData.DefaultView

        SetupGridFindView()
    End Sub

    ''' <summary>
    ''' Column indexes 0 to 3 match the four columns selected in FindNow: code, description, control
    ''' code and control description. Changing that select list means changing these widths too.
    ''' </summary>
    Private Sub SetupGridFindView()
        With GridFind.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(GridFind.Font, FontStyle.Bold)
            .Alignment = DataGridViewContentAlignment.MiddleCenter
        End With

        With GridFind
            .ReadOnly = True
            .AllowUserToAddRows = False

            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = False                             'Set RowHeader (Invisible)

            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = True

            .Columns(0).Width = 70
            .Columns(0).DefaultCellStyle.BackColor = Color.Lavender
            .Columns(1).Width = 250
            .Columns(1).DefaultCellStyle.BackColor = Color.Lavender
            .Columns(2).Width = 50
            .Columns(2).DefaultCellStyle.BackColor = Color.Lavender
            .Columns(3).Width = 150
            .Columns(3).DefaultCellStyle.BackColor = Color.Lavender

        End With
    End Sub

    Private Sub Findstr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindStr.TextChanged
        FindNow()
    End Sub

    ''' <summary>
    ''' A double-click on a data row copies that row's account code into acctcode. The record is
    ''' then loaded read-only by setting CurRec to vbNull in browse mode. A header double-click
    ''' (RowIndex -1) reloads only if acctcode already holds a code.
    ''' </summary>
    Private Sub GridFind_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridFind.CellDoubleClick
        If GridFind.Rows.Count > 0 Then
            If e.RowIndex >= 0 Then
                With GridFind
                    If IsDBNull(.Rows(e.RowIndex).Cells(0).Value) Then
                    Else
                        acctcode.Text = .Rows(e.RowIndex).Cells(0).Value
                    End If
                End With
            End If
        End If

        If Len(Trim(acctcode.Text)) <> 0 Then
            CurRec = vbNull
            AddMode = vbEmpty
            RefrForm()
            ActiForm()
        End If
    End Sub

    Private Sub cmdext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Works only in browse mode. The account is refused if any gltran row uses it, or any
    ''' gltranlink row uses it on the debit or credit side. Otherwise, after confirmation, it is
    ''' marked cancelled instead of removed, which hides it from FindNow.
    ''' </summary>
    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        Dim iCount As Integer
        Dim dscr As Object

        If AddMode = vbEmpty Then
            iCount = 0

            mQuery = "acctcode='" & Trim(Me.acctcode.Text) & "' "
            ' check_tranexist is given a table name and a WHERE fragment, and True means at least
            ' one match. Each later check runs only while iCount is still zero.
            If check_tranexist(dsnCompType, dsnCompStr, "gltran", mQuery) = True Then iCount = iCount + 1
            If iCount <> 0 Then
                MsgBox("Code is in used, cannot be deleted!")
                Exit Sub
            End If

            If iCount <= 0 Then
                mQuery = "dracctcode='" & Trim(Me.acctcode.Text) & "' "
                If check_tranexist(dsnCompType, dsnCompStr, "gltranlink", mQuery) = True Then iCount = iCount + 1
            End If

            If iCount <= 0 Then
                mQuery = "cracctcode='" & Trim(Me.acctcode.Text) & "' "
                If check_tranexist(dsnCompType, dsnCompStr, "gltranlink", mQuery) = True Then iCount = iCount + 1
            End If

            If iCount <> 0 Then
                MsgBox("Code is in used, cannot be deleted!")
                Exit Sub
            End If

            dscr = MsgBox("Are You Sure, Delete this Item ?", MsgBoxStyle.YesNo, "Question")
            If dscr = vbYes Then
                misErrors = vbEmpty
                mErrMessage = ""

                mQuery = "update glaccts set iscancel=1,cancuser='" & sUserId & "',cancdttm='" & Format(Now, "yyyy/MM/dd HH:mm") & "' where brancode=" & Val(Me.brancode.Text) & " and acctcode='" & Me.acctcode.Text & "' "

                mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
                If Len(Trim(mErrMessage)) > 0 Then
                    misErrors = misErrors + 1
                    MsgBox("Cancellation Failed ...... " & Trim(mErrMessage))
                    Exit Sub
                End If
                MsgBox("Code deleted Seccessfully!")
                Me.acctcode.Text = ""
                CurRec = vbEmpty
                FindNow()
                ActiForm()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the grid to CSV with the header text as the first line. Each value is quoted and
    ''' embedded quotes are doubled, so He said "hi" becomes "He said ""hi""". The grid does not
    ''' allow the new-row line, so only data rows are written.
    ''' </summary>
    Private Sub ExportToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        If GridFind.Rows.Count <= 0 Then
            MsgBox("No Data Exist to Export!")
            Exit Sub
        End If
        Dim dlgSave As New SaveFileDialog
        dlgSave.Filter = "CSV (Excel) (*.csv)|*.csv"
        If dlgSave.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim csvField As Func(Of Object, String) = Function(v) """" & Replace(Convert.ToString(v), """", """""") & """"
        Using sw As New StreamWriter(dlgSave.FileName)
            sw.WriteLine(String.Join(",", GridFind.Columns.Cast(Of DataGridViewColumn).Select(Function(c) csvField(c.HeaderText))))
            For Each row As DataGridViewRow In GridFind.Rows
                sw.WriteLine(String.Join(",", row.Cells.Cast(Of DataGridViewCell).Select(Function(c) csvField(c.Value))))
            Next
        End Using
    End Sub

    Private Sub ExitToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem2.Click
        Me.Close()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub acctcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles acctcode.TextChanged
    End Sub

    ''' <summary>
    ''' The code follows the selected sales person only in new or edit mode. Setting SelectedIndex
    ''' while browsing therefore does not change the loaded spercode.
    ''' </summary>
    Private Sub sperdesc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sperdesc.SelectedIndexChanged
        If AddMode >= 1 Then
            spercode.Text = Me.sperdesc.SelectedValue
        End If
    End Sub

    ''' <summary>
    ''' Branch switching is blocked during new or edit. HelpShow returns the chosen branch code, and
    ''' an empty result means nothing was chosen, so the branch stays unchanged. After a switch the
    ''' caption is updated and the grid is refilled for the new branch.
    ''' </summary>
    Private Sub cmdSwBranch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSwBranch.Click
        Dim bcode As String
        Dim brancode As Integer
        Dim branchname As String
        If AddMode > 0 Then Exit Sub
        bcode = HelpShow("brancode", Me.Name, Me.brancode.Text, "brancode", Val(Me.brancode.Text), "")
        If Len(Trim(bcode)) <= 0 Then Exit Sub
        Me.brancode.Text = bcode
        brancode = Val(Me.brancode.Text)
        branchname = getitem(dsnCompType, dsnCompStr, "select brandesc from adbranches where brancode=" & Val(Me.brancode.Text) & "")
        cmdSwBranch.Text = brancode & " - " & branchname

        FindNow()
    End Sub

    Private Sub GridFind_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridFind.CellContentClick

    End Sub

    ''' <summary>
    ''' Typing in either find box reruns the search on every change.
    ''' </summary>
    Private Sub findcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles findcode.TextChanged
        FindNow()
    End Sub

End Class
