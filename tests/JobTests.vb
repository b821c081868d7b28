''' <summary>
''' Drives the account form end to end through Run. Each test passes the default tags (access
''' "11111", form parameter CUSTOMERS, branch 1, user tester) and acts on the active form step by
''' step. Windows that open over the form are answered from Dialogs, or with OK by default through
''' Reply, which records the message text in Messages. Assertions inside a step check the form's
''' state; those after Run check Messages and the glaccts rows. Steps that send real keys or clicks
''' end there, so the form's message loop handles them before the next step looks.
''' </summary>
Public Class JobTests
    ''' <summary>
    ''' Counts glaccts rows of every branch, cancelled ones included; a test that must write nothing
    ''' expects the 8 rows that ResetData leaves.
    ''' </summary>
    Private Const Accounts As String = "select count(*) from glaccts"

    ''' <summary>
    ''' xUnit builds a fresh instance for each test, so every test starts from data.sql; the
    ''' assembly setting in Driver that disables parallel runs keeps tests from sharing the one
    ''' database at once.
    ''' </summary>
    Public Sub New()
        ResetData()
    End Sub

    <Fact>
    Public Sub BrowseListsTheBranchsLiveAccountsAndFindNarrowsOrReloadsThem()
        Run(Tags(), Sub(frm)
                        ' The grid stays empty until a control account is chosen; index 1 is
                        ' control 102, whose list leaves out 1020003.
                        Assert.Equal("", Listed(frm))
                        frm.ctrldesc.SelectedIndex = 1
                        Assert.Equal("1020001,1020002,1020004,1020005", Listed(frm))
                        ' FindStr filters by description and findcode by part of the code: "mart"
                        ' leaves only Delta Mart and "05" only 1020005; FindStr is cleared first
                        ' so that only the code filter applies.
                        frm.FindStr.Text = "mart"
                        Assert.Equal("1020004", Listed(frm))
                        frm.FindStr.Text = ""
                        frm.findcode.Text = "05"
                        Assert.Equal("1020005", Listed(frm))
                        frm.findcode.Text = ""
                        ' A row written straight to the database shows only after a reload:
                        ' 1020006 appears after Find_Now and, once cancelled, disappears after
                        ' btnRefresh, so the list holds live accounts only.
                        Sql("insert into glaccts (brancode, acctcode, acctdesc, ctrlcode, iscancel) values (1, '1020006', 'Fox', '102', 0)")
                        frm.Find_Now.PerformClick()
                        Assert.Equal("1020001,1020002,1020004,1020005,1020006", Listed(frm))
                        Sql("update glaccts set iscancel=1 where acctcode='1020006'")
                        frm.btnRefresh.PerformClick()
                        Assert.Equal("1020001,1020002,1020004,1020005", Listed(frm))
                    End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickLoadsTheAccountsDetails()
        Run(Tags(), Sub(frm)
                        frm.ctrldesc.SelectedIndex = 1
                        ' DoubleClickRow invokes the grid's protected OnCellDoubleClick; row 0 is
                        ' 1020001, and its details include the sales person's description,
                        ' read-only until Edit.
                        DoubleClickRow(frm, 0)
                        Assert.Equal("1020001", frm.acctcode.Text)
                        Assert.Equal("Alpha Traders", frm.acctdesc.Text)
                        Assert.Equal("Ali", frm.contpers.Text)
                        Assert.Equal("30", frm.creddays.Text)
                        Assert.Equal("Main Seller", frm.sperdesc.Text)
                        Assert.True(frm.acctdesc.ReadOnly)
                    End Sub)
    End Sub

    <Fact>
    Public Sub NewAndSaveStoreTheAccountUnderTheNextCodeOfItsControlAccount()
        ' With no control account chosen, New takes 101, as the ctrlcode check below shows; a code
        ' is the control code plus a four-digit sequence, so the two saves give 1010001 and then
        ' 1010002.
        Run(Tags(), Sub(frm)
                        frm.cmdNew.PerformClick()
                        frm.acctdesc.Text = "Zeta Corp"
                        frm.telno.Text = "021-555"
                        frm.cmdSav.PerformClick()
                        frm.cmdNew.PerformClick()
                        frm.acctdesc.Text = "Eta Corp"
                        frm.cmdSav.PerformClick()
                        Assert.Equal("1010001,1010002", Listed(frm))
                        Assert.True(frm.cmdNew.Enabled)
                    End Sub)
        ' No message box at all means both saves passed every check.
        Assert.Empty(Messages)
        ' The row keeps accttype from the FPAR tag and entruser from the UID tag.
        Assert.Equal("Zeta Corp|021-555|101|CUSTOMERS|2|0|tester", Sql("select concat_ws('|', acctdesc, telno, ctrlcode, accttype, ctrldetl, iscancel, entruser) from glaccts where brancode=1 and acctcode='1010001'"))
    End Sub

    <Fact>
    Public Sub SaveRefusesAnEmptyOrDuplicateDescriptionAMissingTypeAndAnInvalidControlAccount()
        ' The first save has no description, and the second reuses "Alpha Traders"; after a
        ' refused save, acctdesc stays editable.
        Run(Tags(), Sub(frm)
                        frm.cmdNew.PerformClick()
                        frm.cmdSav.PerformClick()
                        frm.acctdesc.Text = "Alpha Traders"
                        frm.cmdSav.PerformClick()
                        Assert.False(frm.acctdesc.ReadOnly)
                    End Sub)
        ' With FPAR "SALES PERSONS", the same save fails the control code check instead.
        Run(Tags(fpar:="SALES PERSONS"), Sub(frm)
                                             frm.cmdNew.PerformClick()
                                             frm.acctdesc.Text = "Omega"
                                             frm.cmdSav.PerformClick()
                                         End Sub)
        ' Once glAcctType is empty and FPAR is "", the save is refused for its type; Messages
        ' holds the four refusals in this order.
        Sql("delete from glAcctType")
        Run(Tags(fpar:=""), Sub(frm)
                                frm.cmdNew.PerformClick()
                                frm.acctdesc.Text = "Omega"
                                frm.cmdSav.PerformClick()
                            End Sub)
        Assert.Equal({"Descripton not properly entered!", "Duplicate Description not acceptable, it is already exist!",
                      "Invalid Control Code Selected/Entered!", "Type not properly entered!"}, Messages)
        Assert.Equal(8L, Sql(Accounts))
    End Sub

    <Fact>
    Public Sub ASalesPersonPickedFromTheOpenedListIsStoredWithTheAccount()
        Run(Tags(), Sub(frm)
                        frm.cmdNew.PerformClick()
                        frm.acctdesc.Text = "Bilal Traders"
                        ' xdotool clicks near the right edge to drop the list down; the next step,
                        ' one tick later, clicks half an item height below the box, which is the
                        ' first item, Main Seller, stored as 3010001.
                        Click(frm.sperdesc, frm.sperdesc.Width - 8, frm.sperdesc.Height \ 2)
                    End Sub,
                    Sub(frm) Click(frm.sperdesc, 20, frm.sperdesc.Height + frm.sperdesc.ItemHeight \ 2),
                    Sub(frm) frm.cmdSav.PerformClick())
        Assert.Equal("3010001|Main Seller", Sql("select concat_ws('|', spercode, sperdesc) from glaccts where acctdesc='Bilal Traders'"))
    End Sub

    <Fact>
    Public Sub EditAndSaveUpdateTheAccount()
        ' Row 1 is 1020002: it is edited, marked inactive and moved to control index 0 (101) and
        ' keeps its code; Kappa, saved next under 101, still gets 1010001, and 1020003 stays
        ' "Gamma Old".
        Run(Tags(), Sub(frm)
                        frm.ctrldesc.SelectedIndex = 1
                        DoubleClickRow(frm, 1)
                        frm.cmdEdt.PerformClick()
                        frm.acctdesc.Text = "Beta Stores Ltd"
                        frm.Inactive.Checked = True
                        frm.ctrldesc.SelectedIndex = 0
                        frm.cmdSav.PerformClick()
                        frm.cmdNew.PerformClick()
                        frm.acctdesc.Text = "Kappa"
                        frm.cmdSav.PerformClick()
                    End Sub)
        Assert.Equal("Beta Stores Ltd|1|101|tester", Sql("select concat_ws('|', acctdesc, inactive, ctrlcode, updtuser) from glaccts where brancode=1 and acctcode='1020002'"))
        Assert.Equal("Kappa|Gamma Old", Sql("select group_concat(acctdesc order by acctcode separator '|') from glaccts where brancode=1 and acctcode in ('1020003', '1010001')"))
    End Sub

    <Fact>
    Public Sub UndoDiscardsWhatNewOrEditBegan()
        ' Undo after New clears the fields; undo after Edit returns to browsing, with New on and
        ' Save off, and the database keeps its 8 rows and the old description.
        Run(Tags(), Sub(frm)
                        frm.cmdNew.PerformClick()
                        frm.acctdesc.Text = "Temp"
                        frm.cmdRev.PerformClick()
                        Assert.Equal("", frm.acctdesc.Text)
                        frm.ctrldesc.SelectedIndex = 1
                        DoubleClickRow(frm, 0)
                        frm.cmdEdt.PerformClick()
                        frm.acctdesc.Text = "Changed"
                        frm.cmdRev.PerformClick()
                        Assert.True(frm.acctdesc.ReadOnly)
                        Assert.True(frm.cmdNew.Enabled)
                        Assert.False(frm.cmdSav.Enabled)
                    End Sub)
        Assert.Equal(8L, Sql(Accounts))
        Assert.Equal("Alpha Traders", Sql("select acctdesc from glaccts where brancode=1 and acctcode='1020001'"))
    End Sub

    <Fact>
    Public Sub DeleteIsRefusedWhileTransactionsUseTheAccountElseCancelsItAfterYes()
        Dim inUse As String = "Code is in used, cannot be deleted!"
        Dim sure As String = "Are You Sure, Delete this Item ?"
        ' Rows 0 to 2 (1020001, 1020002, 1020004) are each refused as in use; row 3, 1020005, asks
        ' for confirmation, and No leaves iscancel at 0.
        Run(Tags(), Sub(frm)
                        frm.ctrldesc.SelectedIndex = 1
                        For row As Integer = 0 To 2
                            DoubleClickRow(frm, row)
                            frm.cmdDel.PerformClick()
                        Next
                        DoubleClickRow(frm, 3)
                        ' The answer is queued before the click because the click blocks in the
                        ' modal box until the driver's timer answers it.
                        Dialogs.Enqueue(Reply(DialogResult.No))
                        frm.cmdDel.PerformClick()
                        Assert.Equal(0, Sql("select iscancel from glaccts where brancode=1 and acctcode='1020005'"))
                        Dialogs.Enqueue(Reply(DialogResult.Yes))
                        ' Yes cancels the account rather than removing it: iscancel becomes 1 with
                        ' cancuser set, the row leaves the list, and Edit and Delete turn off.
                        frm.cmdDel.PerformClick()
                        Assert.Equal("1020001,1020002,1020004", Listed(frm))
                        Assert.False(frm.cmdEdt.Enabled Or frm.cmdDel.Enabled)
                    End Sub)
        Assert.Equal({inUse, inUse, inUse, sure, sure, "Code deleted Seccessfully!"}, Messages)
        Assert.Equal("1|tester", Sql("select concat_ws('|', iscancel, cancuser) from glaccts where brancode=1 and acctcode='1020005'"))
        ' No other account gets cancelled; 1020003 is left out of the count.
        Assert.Equal(0L, Sql("select count(*) from glaccts where iscancel=1 and acctcode<>'1020005' and acctcode<>'1020003'"))
    End Sub

    <Fact>
    Public Sub SwitchBranchListsTheChosenBranchsAccountsAndEscChangesNothing()
        Dim shown As String = ""
        Run(Tags(), Sub(frm)
                        frm.ctrldesc.SelectedIndex = 1
                        ' Esc closes the lookup with "", so the button text and the branch-1 list
                        ' stay as they were.
                        Dialogs.Enqueue(Sub(f) Press("Escape"))
                        frm.cmdSwBranch.PerformClick()
                        Assert.Equal("1 - Main Branch", frm.cmdSwBranch.Text)
                        Assert.Equal("1020001,1020002,1020004,1020005", Listed(frm))
                        Dialogs.Enqueue(Sub(f)
                                            Dim lst As ListView = Find(Of ListView)(f).Single()
                                            ' Marks the preselected item with "*": "1*,2" means
                                            ' the current branch is preselected and only branches
                                            ' 1 and 2 are offered; Down then Return picks 2, whose
                                            ' control 102 holds only North Buyer.
                                            shown = String.Join(",", lst.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & IIf(i.Selected, "*", "")))
                                            Press("Down Return")
                                        End Sub)
                        frm.cmdSwBranch.PerformClick()
                        Assert.Equal("2 - North Branch", frm.cmdSwBranch.Text)
                        Assert.Equal("1020001", Listed(frm))
                        DoubleClickRow(frm, 0)
                        Assert.Equal("North Buyer", frm.acctdesc.Text)
                    End Sub)
        Assert.Equal("1*,2", shown)
    End Sub

    <Fact>
    Public Sub ExportWritesTheListedRowsAsCsvAndRefusesAnEmptyListAndCancelWritesNothing()
        Dim fileName As String = Path.Combine(Path.GetTempPath(), "glchrtdetl-export.csv")
        ' The file is deleted first so that the File.Exists check after Cancel shows what that
        ' export wrote.
        File.Delete(fileName)
        Run(Tags(), Sub(frm)
                        ' The first export, made with an empty list, gives the only message; the
                        ' filter "a" leaves three rows, and the CSV quotes every field under a
                        ' header line.
                        frm.ExportToExcelToolStripMenuItem.PerformClick()
                        frm.ctrldesc.SelectedIndex = 1
                        frm.FindStr.Text = "a"
                        Dialogs.Enqueue(SaveAs(""))
                        frm.ExportToExcelToolStripMenuItem.PerformClick()
                        Assert.False(File.Exists(fileName))
                        Dialogs.Enqueue(SaveAs(fileName))
                        frm.ExportToExcelToolStripMenuItem.PerformClick()
                    End Sub)
        Assert.Equal({"""AcctCode"",""AcctDesc"",""CtrlCode"",""CtrlDesc""",
                      """1020001"",""Alpha Traders"",""102"",""Credit Customers""",
                      """1020002"",""Beta Stores"",""102"",""Credit Customers""",
                      """1020004"",""Delta Mart"",""102"",""Credit Customers"""}, File.ReadAllLines(fileName))
        Assert.Equal({"No Data Exist to Export!"}, Messages)
    End Sub

    <Fact>
    Public Sub EnterMovesToTheNextFieldInTextAndComboBoxes()
        Run(Tags(), Sub(frm)
                        frm.cmdNew.PerformClick()
                        frm.acctdesc.Focus()
                        ' Enter in acctdesc moves focus to contpers, and Enter in the sperdesc
                        ' combo moves it to creddays; each check waits for the next step, once the
                        ' form has handled the key.
                        Press("Return")
                    End Sub,
                    Sub(frm)
                        Assert.Same(frm.contpers, frm.ActiveControl)
                        frm.sperdesc.Focus()
                        Press("Return")
                    End Sub,
                    Sub(frm) Assert.Same(frm.creddays, frm.ActiveControl))
    End Sub

    <Fact>
    Public Sub CloseFileExitAndExitCloseTheForm()
        ' Run returns True only when the form closed itself, so each of the three commands must
        ' close it before the driver would.
        Assert.True(Run(Tags(), Sub(frm) frm.cmdExt.PerformClick()))
        Assert.True(Run(Tags(), Sub(frm) frm.ExitToolStripMenuItem2.PerformClick()))
        Assert.True(Run(Tags(), Sub(frm) frm.ExitToolStripMenuItem.PerformClick()))
    End Sub
End Class
