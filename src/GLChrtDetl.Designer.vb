<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GLChrtDetl
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GLChrtDetl))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToPrinterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdSwBranch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdNew = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdt = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSav = New System.Windows.Forms.ToolStripButton()
        Me.cmdRev = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdExt = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GridFind = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ctrlcode = New System.Windows.Forms.TextBox()
        Me.ctrldesc = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.brancode = New System.Windows.Forms.TextBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.findcode = New System.Windows.Forms.TextBox()
        Me.Find_Now = New System.Windows.Forms.Button()
        Me.FindStr = New System.Windows.Forms.TextBox()
        Me.Cntr = New System.Windows.Forms.Panel()
        Me.txtcreddays = New System.Windows.Forms.Label()
        Me.creddays = New System.Windows.Forms.TextBox()
        Me.spercode = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.sperdesc = New System.Windows.Forms.ComboBox()
        Me.txtaccttype = New System.Windows.Forms.Label()
        Me.accttype = New System.Windows.Forms.ComboBox()
        Me.Inactive = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.emailid = New System.Windows.Forms.TextBox()
        Me.mobileno = New System.Windows.Forms.TextBox()
        Me.telno = New System.Windows.Forms.TextBox()
        Me.address = New System.Windows.Forms.TextBox()
        Me.contpers = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.acctdesc = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.acctcode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.vatno = New System.Windows.Forms.TextBox()
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.GridFind, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Cntr.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.Color.Lavender
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(9, 2, 0, 2)
        Me.MenuStrip.Size = New System.Drawing.Size(1416, 33)
        Me.MenuStrip.TabIndex = 159
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToExcelToolStripMenuItem, Me.ExportToPDFToolStripMenuItem, Me.ToolStripSeparator7, Me.PrintPreviewToolStripMenuItem, Me.PrintToPrinterToolStripMenuItem, Me.ToolStripSeparator8, Me.ExitToolStripMenuItem2})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(50, 29)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(200, 30)
        Me.ExportToExcelToolStripMenuItem.Text = "Export to Excel"
        '
        'ExportToPDFToolStripMenuItem
        '
        Me.ExportToPDFToolStripMenuItem.Name = "ExportToPDFToolStripMenuItem"
        Me.ExportToPDFToolStripMenuItem.Size = New System.Drawing.Size(200, 30)
        Me.ExportToPDFToolStripMenuItem.Text = "Export to PDF"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(197, 6)
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(200, 30)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Preview"
        '
        'PrintToPrinterToolStripMenuItem
        '
        Me.PrintToPrinterToolStripMenuItem.Name = "PrintToPrinterToolStripMenuItem"
        Me.PrintToPrinterToolStripMenuItem.Size = New System.Drawing.Size(200, 30)
        Me.PrintToPrinterToolStripMenuItem.Text = "Print to Printer"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(197, 6)
        '
        'ExitToolStripMenuItem2
        '
        Me.ExitToolStripMenuItem2.Name = "ExitToolStripMenuItem2"
        Me.ExitToolStripMenuItem2.Size = New System.Drawing.Size(200, 30)
        Me.ExitToolStripMenuItem2.Text = "E&xit"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(51, 29)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ToolStrip
        '
        Me.ToolStrip.BackColor = System.Drawing.Color.Lavender
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSwBranch, Me.ToolStripSeparator4, Me.cmdNew, Me.cmdEdt, Me.ToolStripSeparator1, Me.cmdSav, Me.cmdRev, Me.ToolStripSeparator2, Me.cmdDel, Me.ToolStripSeparator3, Me.cmdExt})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 33)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1416, 48)
        Me.ToolStrip.TabIndex = 160
        Me.ToolStrip.TabStop = True
        Me.ToolStrip.Text = "ToolStrip"
        '
        'cmdSwBranch
        '
        Me.cmdSwBranch.Image = CType(resources.GetObject("cmdSwBranch.Image"), System.Drawing.Image)
        Me.cmdSwBranch.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdSwBranch.Name = "cmdSwBranch"
        Me.cmdSwBranch.Size = New System.Drawing.Size(125, 45)
        Me.cmdSwBranch.Tag = "F01-03"
        Me.cmdSwBranch.Text = "S&witch Branch"
        Me.cmdSwBranch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 48)
        '
        'cmdNew
        '
        Me.cmdNew.Image = CType(resources.GetObject("cmdNew.Image"), System.Drawing.Image)
        Me.cmdNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(51, 45)
        Me.cmdNew.Tag = "F01-08"
        Me.cmdNew.Text = "&New"
        Me.cmdNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdEdt
        '
        Me.cmdEdt.Image = CType(resources.GetObject("cmdEdt.Image"), System.Drawing.Image)
        Me.cmdEdt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdt.Name = "cmdEdt"
        Me.cmdEdt.Size = New System.Drawing.Size(46, 45)
        Me.cmdEdt.Text = "&Edit"
        Me.cmdEdt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 48)
        '
        'cmdSav
        '
        Me.cmdSav.Image = CType(resources.GetObject("cmdSav.Image"), System.Drawing.Image)
        Me.cmdSav.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdSav.Name = "cmdSav"
        Me.cmdSav.Size = New System.Drawing.Size(53, 45)
        Me.cmdSav.Tag = "F01-04"
        Me.cmdSav.Text = "&Save"
        Me.cmdSav.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdRev
        '
        Me.cmdRev.Image = CType(resources.GetObject("cmdRev.Image"), System.Drawing.Image)
        Me.cmdRev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRev.Name = "cmdRev"
        Me.cmdRev.Size = New System.Drawing.Size(60, 45)
        Me.cmdRev.Tag = "F01-06"
        Me.cmdRev.Text = "&Undo"
        Me.cmdRev.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 48)
        '
        'cmdDel
        '
        Me.cmdDel.Image = CType(resources.GetObject("cmdDel.Image"), System.Drawing.Image)
        Me.cmdDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(66, 45)
        Me.cmdDel.Tag = "E01-02"
        Me.cmdDel.Text = "&Delete"
        Me.cmdDel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 48)
        '
        'cmdExt
        '
        Me.cmdExt.Image = CType(resources.GetObject("cmdExt.Image"), System.Drawing.Image)
        Me.cmdExt.ImageTransparentColor = System.Drawing.Color.Black
        Me.cmdExt.Name = "cmdExt"
        Me.cmdExt.Size = New System.Drawing.Size(59, 45)
        Me.cmdExt.Tag = "F01-03"
        Me.cmdExt.Text = "&Close"
        Me.cmdExt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GridFind)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 81)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(702, 684)
        Me.Panel2.TabIndex = 161
        '
        'GridFind
        '
        Me.GridFind.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridFind.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridFind.Location = New System.Drawing.Point(0, 99)
        Me.GridFind.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GridFind.Name = "GridFind"
        Me.GridFind.Size = New System.Drawing.Size(702, 513)
        Me.GridFind.TabIndex = 64
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Lavender
        Me.Panel1.Controls.Add(Me.ctrlcode)
        Me.Panel1.Controls.Add(Me.ctrldesc)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.brancode)
        Me.Panel1.Controls.Add(Me.btnRefresh)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(702, 99)
        Me.Panel1.TabIndex = 63
        '
        'ctrlcode
        '
        Me.ctrlcode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ctrlcode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.ctrlcode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ctrlcode.Enabled = False
        Me.ctrlcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctrlcode.ForeColor = System.Drawing.Color.Black
        Me.ctrlcode.Location = New System.Drawing.Point(474, 14)
        Me.ctrlcode.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ctrlcode.MaxLength = 0
        Me.ctrlcode.Name = "ctrlcode"
        Me.ctrlcode.ReadOnly = True
        Me.ctrlcode.Size = New System.Drawing.Size(142, 30)
        Me.ctrlcode.TabIndex = 401
        Me.ctrlcode.TabStop = False
        Me.ctrlcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ctrldesc
        '
        Me.ctrldesc.BackColor = System.Drawing.Color.White
        Me.ctrldesc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ctrldesc.FormattingEnabled = True
        Me.ctrldesc.Location = New System.Drawing.Point(158, 55)
        Me.ctrldesc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ctrldesc.Name = "ctrldesc"
        Me.ctrldesc.Size = New System.Drawing.Size(458, 28)
        Me.ctrldesc.TabIndex = 400
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 60)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(131, 20)
        Me.Label4.TabIndex = 399
        Me.Label4.Text = "Control Account :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(18, 19)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 20)
        Me.Label13.TabIndex = 398
        Me.Label13.Text = "Br."
        '
        'brancode
        '
        Me.brancode.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.brancode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.brancode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brancode.Location = New System.Drawing.Point(57, 14)
        Me.brancode.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.brancode.MaxLength = 0
        Me.brancode.Name = "brancode"
        Me.brancode.ReadOnly = True
        Me.brancode.Size = New System.Drawing.Size(59, 26)
        Me.brancode.TabIndex = 397
        Me.brancode.TabStop = False
        '
        'btnRefresh
        '
        Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
        Me.btnRefresh.Location = New System.Drawing.Point(627, 49)
        Me.btnRefresh.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(55, 41)
        Me.btnRefresh.TabIndex = 182
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Lavender
        Me.Panel3.Controls.Add(Me.findcode)
        Me.Panel3.Controls.Add(Me.Find_Now)
        Me.Panel3.Controls.Add(Me.FindStr)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 612)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(702, 72)
        Me.Panel3.TabIndex = 61
        '
        'findcode
        '
        Me.findcode.BackColor = System.Drawing.SystemColors.Info
        Me.findcode.Location = New System.Drawing.Point(18, 9)
        Me.findcode.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.findcode.Name = "findcode"
        Me.findcode.Size = New System.Drawing.Size(129, 26)
        Me.findcode.TabIndex = 61
        '
        'Find_Now
        '
        Me.Find_Now.Location = New System.Drawing.Point(586, 9)
        Me.Find_Now.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Find_Now.Name = "Find_Now"
        Me.Find_Now.Size = New System.Drawing.Size(96, 35)
        Me.Find_Now.TabIndex = 60
        Me.Find_Now.Text = "Find_Now"
        Me.Find_Now.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Find_Now.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Find_Now.UseVisualStyleBackColor = True
        '
        'FindStr
        '
        Me.FindStr.BackColor = System.Drawing.SystemColors.Info
        Me.FindStr.Location = New System.Drawing.Point(158, 9)
        Me.FindStr.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.FindStr.Name = "FindStr"
        Me.FindStr.Size = New System.Drawing.Size(418, 26)
        Me.FindStr.TabIndex = 59
        '
        'Cntr
        '
        Me.Cntr.BackColor = System.Drawing.Color.Lavender
        Me.Cntr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Cntr.Controls.Add(Me.Label1)
        Me.Cntr.Controls.Add(Me.vatno)
        Me.Cntr.Controls.Add(Me.txtcreddays)
        Me.Cntr.Controls.Add(Me.creddays)
        Me.Cntr.Controls.Add(Me.spercode)
        Me.Cntr.Controls.Add(Me.Label8)
        Me.Cntr.Controls.Add(Me.sperdesc)
        Me.Cntr.Controls.Add(Me.txtaccttype)
        Me.Cntr.Controls.Add(Me.accttype)
        Me.Cntr.Controls.Add(Me.Inactive)
        Me.Cntr.Controls.Add(Me.Label12)
        Me.Cntr.Controls.Add(Me.Label11)
        Me.Cntr.Controls.Add(Me.Label9)
        Me.Cntr.Controls.Add(Me.Label7)
        Me.Cntr.Controls.Add(Me.Label3)
        Me.Cntr.Controls.Add(Me.emailid)
        Me.Cntr.Controls.Add(Me.mobileno)
        Me.Cntr.Controls.Add(Me.telno)
        Me.Cntr.Controls.Add(Me.address)
        Me.Cntr.Controls.Add(Me.contpers)
        Me.Cntr.Controls.Add(Me.Label5)
        Me.Cntr.Controls.Add(Me.acctdesc)
        Me.Cntr.Controls.Add(Me.Label2)
        Me.Cntr.Controls.Add(Me.acctcode)
        Me.Cntr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Cntr.Location = New System.Drawing.Point(702, 81)
        Me.Cntr.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Cntr.Name = "Cntr"
        Me.Cntr.Size = New System.Drawing.Size(714, 684)
        Me.Cntr.TabIndex = 162
        '
        'txtcreddays
        '
        Me.txtcreddays.AutoSize = True
        Me.txtcreddays.Location = New System.Drawing.Point(104, 384)
        Me.txtcreddays.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtcreddays.Name = "txtcreddays"
        Me.txtcreddays.Size = New System.Drawing.Size(91, 20)
        Me.txtcreddays.TabIndex = 180
        Me.txtcreddays.Text = "Credit Days"
        '
        'creddays
        '
        Me.creddays.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.creddays.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.creddays.BackColor = System.Drawing.Color.White
        Me.creddays.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.creddays.ForeColor = System.Drawing.Color.Black
        Me.creddays.Location = New System.Drawing.Point(204, 380)
        Me.creddays.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.creddays.MaxLength = 50
        Me.creddays.Name = "creddays"
        Me.creddays.Size = New System.Drawing.Size(123, 28)
        Me.creddays.TabIndex = 179
        '
        'spercode
        '
        Me.spercode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.spercode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.spercode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.spercode.Enabled = False
        Me.spercode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.spercode.ForeColor = System.Drawing.Color.Black
        Me.spercode.Location = New System.Drawing.Point(539, 534)
        Me.spercode.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.spercode.MaxLength = 0
        Me.spercode.Name = "spercode"
        Me.spercode.ReadOnly = True
        Me.spercode.Size = New System.Drawing.Size(118, 30)
        Me.spercode.TabIndex = 178
        Me.spercode.TabStop = False
        Me.spercode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(84, 502)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 20)
        Me.Label8.TabIndex = 177
        Me.Label8.Text = "Sales Person :"
        '
        'sperdesc
        '
        Me.sperdesc.BackColor = System.Drawing.Color.White
        Me.sperdesc.FormattingEnabled = True
        Me.sperdesc.Location = New System.Drawing.Point(204, 496)
        Me.sperdesc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.sperdesc.Name = "sperdesc"
        Me.sperdesc.Size = New System.Drawing.Size(453, 28)
        Me.sperdesc.TabIndex = 176
        '
        'txtaccttype
        '
        Me.txtaccttype.AutoSize = True
        Me.txtaccttype.Location = New System.Drawing.Point(141, 435)
        Me.txtaccttype.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtaccttype.Name = "txtaccttype"
        Me.txtaccttype.Size = New System.Drawing.Size(51, 20)
        Me.txtaccttype.TabIndex = 175
        Me.txtaccttype.Text = "Type :"
        '
        'accttype
        '
        Me.accttype.BackColor = System.Drawing.Color.White
        Me.accttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.accttype.FormattingEnabled = True
        Me.accttype.Location = New System.Drawing.Point(204, 431)
        Me.accttype.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.accttype.Name = "accttype"
        Me.accttype.Size = New System.Drawing.Size(453, 28)
        Me.accttype.TabIndex = 174
        '
        'Inactive
        '
        Me.Inactive.AutoSize = True
        Me.Inactive.BackColor = System.Drawing.Color.Transparent
        Me.Inactive.Location = New System.Drawing.Point(204, 546)
        Me.Inactive.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Inactive.Name = "Inactive"
        Me.Inactive.Size = New System.Drawing.Size(90, 24)
        Me.Inactive.TabIndex = 131
        Me.Inactive.Text = "Inactive"
        Me.Inactive.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(135, 281)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 20)
        Me.Label12.TabIndex = 71
        Me.Label12.Text = "Email : "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(130, 247)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 20)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = "Mobile :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(154, 209)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 20)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "Tel :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(120, 155)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 20)
        Me.Label7.TabIndex = 66
        Me.Label7.Text = "Address :"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(96, 89)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 46)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "Contact Person :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'emailid
        '
        Me.emailid.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.emailid.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.emailid.BackColor = System.Drawing.Color.White
        Me.emailid.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.emailid.ForeColor = System.Drawing.Color.Black
        Me.emailid.Location = New System.Drawing.Point(204, 275)
        Me.emailid.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.emailid.MaxLength = 50
        Me.emailid.Name = "emailid"
        Me.emailid.Size = New System.Drawing.Size(453, 28)
        Me.emailid.TabIndex = 20
        '
        'mobileno
        '
        Me.mobileno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.mobileno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.mobileno.BackColor = System.Drawing.Color.White
        Me.mobileno.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mobileno.ForeColor = System.Drawing.Color.Black
        Me.mobileno.Location = New System.Drawing.Point(204, 240)
        Me.mobileno.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.mobileno.MaxLength = 50
        Me.mobileno.Name = "mobileno"
        Me.mobileno.Size = New System.Drawing.Size(453, 28)
        Me.mobileno.TabIndex = 19
        '
        'telno
        '
        Me.telno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.telno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.telno.BackColor = System.Drawing.Color.White
        Me.telno.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.telno.ForeColor = System.Drawing.Color.Black
        Me.telno.Location = New System.Drawing.Point(204, 203)
        Me.telno.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.telno.MaxLength = 50
        Me.telno.Name = "telno"
        Me.telno.Size = New System.Drawing.Size(453, 28)
        Me.telno.TabIndex = 17
        '
        'address
        '
        Me.address.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.address.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.address.BackColor = System.Drawing.Color.White
        Me.address.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.address.ForeColor = System.Drawing.Color.Black
        Me.address.Location = New System.Drawing.Point(204, 131)
        Me.address.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.address.MaxLength = 200
        Me.address.Multiline = True
        Me.address.Name = "address"
        Me.address.Size = New System.Drawing.Size(453, 64)
        Me.address.TabIndex = 15
        '
        'contpers
        '
        Me.contpers.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.contpers.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.contpers.BackColor = System.Drawing.Color.White
        Me.contpers.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.contpers.ForeColor = System.Drawing.Color.Black
        Me.contpers.Location = New System.Drawing.Point(204, 95)
        Me.contpers.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.contpers.MaxLength = 50
        Me.contpers.Name = "contpers"
        Me.contpers.Size = New System.Drawing.Size(453, 28)
        Me.contpers.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(39, 60)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(151, 20)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "Name / Description :"
        '
        'acctdesc
        '
        Me.acctdesc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.acctdesc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.acctdesc.BackColor = System.Drawing.Color.White
        Me.acctdesc.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.acctdesc.ForeColor = System.Drawing.Color.Black
        Me.acctdesc.Location = New System.Drawing.Point(204, 54)
        Me.acctdesc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.acctdesc.MaxLength = 50
        Me.acctdesc.Name = "acctdesc"
        Me.acctdesc.Size = New System.Drawing.Size(453, 28)
        Me.acctdesc.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(140, 21)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 20)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Code :"
        '
        'acctcode
        '
        Me.acctcode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.acctcode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.acctcode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.acctcode.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.acctcode.ForeColor = System.Drawing.Color.Black
        Me.acctcode.Location = New System.Drawing.Point(204, 15)
        Me.acctcode.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.acctcode.MaxLength = 12
        Me.acctcode.Name = "acctcode"
        Me.acctcode.ReadOnly = True
        Me.acctcode.Size = New System.Drawing.Size(184, 28)
        Me.acctcode.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(87, 331)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 20)
        Me.Label1.TabIndex = 182
        Me.Label1.Text = "VAT Number :"
        '
        'vatno
        '
        Me.vatno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.vatno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.vatno.BackColor = System.Drawing.Color.White
        Me.vatno.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vatno.ForeColor = System.Drawing.Color.Black
        Me.vatno.Location = New System.Drawing.Point(204, 328)
        Me.vatno.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.vatno.MaxLength = 50
        Me.vatno.Name = "vatno"
        Me.vatno.Size = New System.Drawing.Size(453, 28)
        Me.vatno.TabIndex = 181
        '
        'GLChrtDetl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1416, 765)
        Me.Controls.Add(Me.Cntr)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "GLChrtDetl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chart of Accounts"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.GridFind, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Cntr.ResumeLayout(False)
        Me.Cntr.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkActiveOnly As System.Windows.Forms.CheckBox
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToPrinterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdt As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSav As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdRev As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdExt As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Find_Now As System.Windows.Forms.Button
    Friend WithEvents FindStr As System.Windows.Forms.TextBox
    Friend WithEvents Cntr As System.Windows.Forms.Panel
    Friend WithEvents Inactive As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents emailid As System.Windows.Forms.TextBox
    Friend WithEvents mobileno As System.Windows.Forms.TextBox
    Friend WithEvents telno As System.Windows.Forms.TextBox
    Friend WithEvents address As System.Windows.Forms.TextBox
    Friend WithEvents contpers As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents acctdesc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents acctcode As System.Windows.Forms.TextBox
    Friend WithEvents txtaccttype As System.Windows.Forms.Label
    Friend WithEvents accttype As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents sperdesc As System.Windows.Forms.ComboBox
    Friend WithEvents spercode As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents brancode As System.Windows.Forms.TextBox
    Friend WithEvents cmdSwBranch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GridFind As System.Windows.Forms.DataGridView
    Friend WithEvents findcode As System.Windows.Forms.TextBox
    Friend WithEvents ctrlcode As System.Windows.Forms.TextBox
    Friend WithEvents ctrldesc As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtcreddays As System.Windows.Forms.Label
    Friend WithEvents creddays As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents vatno As System.Windows.Forms.TextBox

End Class
