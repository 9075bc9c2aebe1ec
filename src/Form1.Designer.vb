<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.InstallIODriversToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.EVBConnectionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mainStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.toolStrLblWebLink = New System.Windows.Forms.ToolStripStatusLabel()
        Me.toolStrLblConnectionStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pbCompanyLogo = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAdapterSn = New System.Windows.Forms.Label()
        Me.cbAdapterSerialNumbers = New System.Windows.Forms.ComboBox()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.cbChipReadMHz = New System.Windows.Forms.ComboBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.cbChipWriteMHz = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnUpdateAll = New System.Windows.Forms.Button()
        Me.tabMainForm = New System.Windows.Forms.TabControl()
        Me.tabPageControlView = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.pbBlockDiagram = New System.Windows.Forms.PictureBox()
        Me.lblVGA1AGCSet = New System.Windows.Forms.Label()
        Me.lblVGA2Gain = New System.Windows.Forms.Label()
        Me.lblVGA2AGCSet = New System.Windows.Forms.Label()
        Me.cbVGA1AGCSet = New System.Windows.Forms.ComboBox()
        Me.cbVGA2Gain = New System.Windows.Forms.ComboBox()
        Me.cbVGA2AGCSet = New System.Windows.Forms.ComboBox()
        Me.cbGainMode = New System.Windows.Forms.ComboBox()
        Me.cbEnable = New System.Windows.Forms.ComboBox()
        Me.lblEnable = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblVGA1Gain = New System.Windows.Forms.Label()
        Me.cbVGA1Gain = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbVGA2Sw = New System.Windows.Forms.ComboBox()
        Me.tabPageRegisterView = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbRegDig_VGA1AGCSet = New System.Windows.Forms.ComboBox()
        Me.cbRegVal_VGA1AGCSet = New System.Windows.Forms.ComboBox()
        Me.lblRegName_VGA1AGCSet = New System.Windows.Forms.Label()
        Me.cbRegVal_VGA1Gain = New System.Windows.Forms.ComboBox()
        Me.lblRegName_VGA1Gain = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbRegDig_VGA1Gain = New System.Windows.Forms.ComboBox()
        Me.lblRegName_VGA2Gain = New System.Windows.Forms.Label()
        Me.lblRegName_VGA2AGCSet = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbRegVal_VGA2Gain = New System.Windows.Forms.ComboBox()
        Me.cbRegVal_VGA2AGCSet = New System.Windows.Forms.ComboBox()
        Me.cbRegVal_VGA2Sw = New System.Windows.Forms.ComboBox()
        Me.cbRegVal_GainMode = New System.Windows.Forms.ComboBox()
        Me.cbRegDig_VGA2Gain = New System.Windows.Forms.ComboBox()
        Me.cbRegDig_VGA2AGCSet = New System.Windows.Forms.ComboBox()
        Me.cbRegDig_VGA2Sw = New System.Windows.Forms.ComboBox()
        Me.cbRegDig_GainMode = New System.Windows.Forms.ComboBox()
        Me.lblRegName_Enable = New System.Windows.Forms.Label()
        Me.cbRegVal_Enable = New System.Windows.Forms.ComboBox()
        Me.cbRegDig_Enable = New System.Windows.Forms.ComboBox()
        Me.btnSetDefaults = New System.Windows.Forms.Button()
        Me.tmrDutConnection = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAutoClose = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.mainStatusStrip.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.pbCompanyLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.tabMainForm.SuspendLayout()
        Me.tabPageControlView.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.pbBlockDiagram, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPageRegisterView.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(984, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(93, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.ToolStripSeparator1, Me.InstallIODriversToolStripMenuItem, Me.ToolStripSeparator2, Me.EVBConnectionsToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(161, 6)
        '
        'InstallIODriversToolStripMenuItem
        '
        Me.InstallIODriversToolStripMenuItem.Name = "InstallIODriversToolStripMenuItem"
        Me.InstallIODriversToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.InstallIODriversToolStripMenuItem.Text = "&Install IO Drivers"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(161, 6)
        '
        'EVBConnectionsToolStripMenuItem
        '
        Me.EVBConnectionsToolStripMenuItem.Name = "EVBConnectionsToolStripMenuItem"
        Me.EVBConnectionsToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.EVBConnectionsToolStripMenuItem.Text = "EVB &Connections"
        '
        'mainStatusStrip
        '
        Me.mainStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStrLblWebLink, Me.toolStrLblConnectionStatus})
        Me.mainStatusStrip.Location = New System.Drawing.Point(0, 499)
        Me.mainStatusStrip.Name = "mainStatusStrip"
        Me.mainStatusStrip.Size = New System.Drawing.Size(984, 22)
        Me.mainStatusStrip.TabIndex = 1
        Me.mainStatusStrip.Text = "StatusStrip1"
        '
        'toolStrLblWebLink
        '
        Me.toolStrLblWebLink.IsLink = True
        Me.toolStrLblWebLink.Name = "toolStrLblWebLink"
        Me.toolStrLblWebLink.Size = New System.Drawing.Size(138, 17)
        Me.toolStrLblWebLink.Text = "http://www.contoso.example"
        '
        'toolStrLblConnectionStatus
        '
        Me.toolStrLblConnectionStatus.Name = "toolStrLblConnectionStatus"
        Me.toolStrLblConnectionStatus.Size = New System.Drawing.Size(831, 17)
        Me.toolStrLblConnectionStatus.Spring = True
        Me.toolStrLblConnectionStatus.Text = "Application starting up... please wait..."
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.pbCompanyLogo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 115.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(220, 475)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'pbCompanyLogo
        '
        Me.pbCompanyLogo.BackColor = System.Drawing.Color.White
        Me.pbCompanyLogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbCompanyLogo.Image = Global.F1280.My.Resources.Resources.elmerex_logo
        Me.pbCompanyLogo.Location = New System.Drawing.Point(3, 3)
        Me.pbCompanyLogo.Name = "pbCompanyLogo"
        Me.pbCompanyLogo.Size = New System.Drawing.Size(214, 54)
        Me.pbCompanyLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbCompanyLogo.TabIndex = 0
        Me.pbCompanyLogo.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 63)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(214, 109)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Communication Configuration"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblAdapterSn, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cbAdapterSerialNumbers, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label135, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cbChipReadMHz, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label97, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cbChipWriteMHz, 0, 3)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(208, 90)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'lblAdapterSn
        '
        Me.lblAdapterSn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblAdapterSn.AutoSize = True
        Me.TableLayoutPanel2.SetColumnSpan(Me.lblAdapterSn, 2)
        Me.lblAdapterSn.Location = New System.Drawing.Point(32, 1)
        Me.lblAdapterSn.Name = "lblAdapterSn"
        Me.lblAdapterSn.Size = New System.Drawing.Size(143, 13)
        Me.lblAdapterSn.TabIndex = 0
        Me.lblAdapterSn.Text = "USB Interface Serial Number"
        '
        'cbAdapterSerialNumbers
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.cbAdapterSerialNumbers, 2)
        Me.cbAdapterSerialNumbers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbAdapterSerialNumbers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAdapterSerialNumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAdapterSerialNumbers.FormattingEnabled = True
        Me.cbAdapterSerialNumbers.Items.AddRange(New Object() {"None"})
        Me.cbAdapterSerialNumbers.Location = New System.Drawing.Point(3, 18)
        Me.cbAdapterSerialNumbers.Name = "cbAdapterSerialNumbers"
        Me.cbAdapterSerialNumbers.Size = New System.Drawing.Size(202, 24)
        Me.cbAdapterSerialNumbers.TabIndex = 1
        '
        'Label135
        '
        Me.Label135.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(128, 46)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(55, 13)
        Me.Label135.TabIndex = 10
        Me.Label135.Text = "Read Spd"
        '
        'cbChipReadMHz
        '
        Me.cbChipReadMHz.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbChipReadMHz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbChipReadMHz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbChipReadMHz.FormattingEnabled = True
        Me.cbChipReadMHz.Location = New System.Drawing.Point(118, 63)
        Me.cbChipReadMHz.Name = "cbChipReadMHz"
        Me.cbChipReadMHz.Size = New System.Drawing.Size(75, 24)
        Me.cbChipReadMHz.TabIndex = 12
        '
        'Label97
        '
        Me.Label97.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(25, 46)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(54, 13)
        Me.Label97.TabIndex = 7
        Me.Label97.Text = "Write Spd"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbChipWriteMHz
        '
        Me.cbChipWriteMHz.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbChipWriteMHz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbChipWriteMHz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbChipWriteMHz.FormattingEnabled = True
        Me.cbChipWriteMHz.Location = New System.Drawing.Point(14, 63)
        Me.cbChipWriteMHz.Name = "cbChipWriteMHz"
        Me.cbChipWriteMHz.Size = New System.Drawing.Size(75, 24)
        Me.cbChipWriteMHz.TabIndex = 11
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RichTextBox1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 178)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(214, 294)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Device Description"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(3, 16)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(208, 275)
        Me.RichTextBox1.TabIndex = 3
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.btnUpdateAll, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.tabMainForm, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.btnSetDefaults, 1, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(220, 24)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(764, 475)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'btnUpdateAll
        '
        Me.btnUpdateAll.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnUpdateAll.Location = New System.Drawing.Point(676, 448)
        Me.btnUpdateAll.Name = "btnUpdateAll"
        Me.btnUpdateAll.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdateAll.TabIndex = 5
        Me.btnUpdateAll.Text = "Update All"
        Me.btnUpdateAll.UseVisualStyleBackColor = True
        '
        'tabMainForm
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.tabMainForm, 3)
        Me.tabMainForm.Controls.Add(Me.tabPageControlView)
        Me.tabMainForm.Controls.Add(Me.tabPageRegisterView)
        Me.tabMainForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMainForm.Location = New System.Drawing.Point(3, 3)
        Me.tabMainForm.Name = "tabMainForm"
        Me.tabMainForm.SelectedIndex = 0
        Me.tabMainForm.Size = New System.Drawing.Size(758, 439)
        Me.tabMainForm.TabIndex = 4
        '
        'tabPageControlView
        '
        Me.tabPageControlView.Controls.Add(Me.TableLayoutPanel4)
        Me.tabPageControlView.Location = New System.Drawing.Point(4, 22)
        Me.tabPageControlView.Margin = New System.Windows.Forms.Padding(0)
        Me.tabPageControlView.Name = "tabPageControlView"
        Me.tabPageControlView.Size = New System.Drawing.Size(750, 413)
        Me.tabPageControlView.TabIndex = 0
        Me.tabPageControlView.Text = "Control View"
        Me.tabPageControlView.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Outset
        Me.TableLayoutPanel4.ColumnCount = 7
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.60301!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.45031!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.60301!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.45032!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.68735!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.60301!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.60301!))
        Me.TableLayoutPanel4.Controls.Add(Me.pbBlockDiagram, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblVGA1AGCSet, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblVGA2Gain, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblVGA2AGCSet, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.cbVGA1AGCSet, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.cbVGA2Gain, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.cbVGA2AGCSet, 3, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.cbGainMode, 5, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.cbEnable, 6, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblEnable, 6, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label10, 5, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblVGA1Gain, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.cbVGA1Gain, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 4, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.cbVGA2Sw, 4, 2)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(750, 413)
        Me.TableLayoutPanel4.TabIndex = 4
        '
        'pbBlockDiagram
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.pbBlockDiagram, 7)
        Me.pbBlockDiagram.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbBlockDiagram.Image = Global.F1280.My.Resources.Resources.F1280_Functional_Diagram
        Me.pbBlockDiagram.Location = New System.Drawing.Point(2, 2)
        Me.pbBlockDiagram.Margin = New System.Windows.Forms.Padding(0)
        Me.pbBlockDiagram.Name = "pbBlockDiagram"
        Me.pbBlockDiagram.Size = New System.Drawing.Size(746, 350)
        Me.pbBlockDiagram.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbBlockDiagram.TabIndex = 7
        Me.pbBlockDiagram.TabStop = False
        '
        'lblVGA1AGCSet
        '
        Me.lblVGA1AGCSet.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblVGA1AGCSet.AutoSize = True
        Me.lblVGA1AGCSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVGA1AGCSet.Location = New System.Drawing.Point(114, 357)
        Me.lblVGA1AGCSet.Name = "lblVGA1AGCSet"
        Me.lblVGA1AGCSet.Size = New System.Drawing.Size(91, 13)
        Me.lblVGA1AGCSet.TabIndex = 2
        Me.lblVGA1AGCSet.Text = "VGA1 AGC Set"
        '
        'lblVGA2Gain
        '
        Me.lblVGA2Gain.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblVGA2Gain.AutoSize = True
        Me.lblVGA2Gain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVGA2Gain.Location = New System.Drawing.Point(237, 357)
        Me.lblVGA2Gain.Name = "lblVGA2Gain"
        Me.lblVGA2Gain.Size = New System.Drawing.Size(69, 13)
        Me.lblVGA2Gain.TabIndex = 3
        Me.lblVGA2Gain.Text = "VGA2 Gain"
        '
        'lblVGA2AGCSet
        '
        Me.lblVGA2AGCSet.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblVGA2AGCSet.AutoSize = True
        Me.lblVGA2AGCSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVGA2AGCSet.Location = New System.Drawing.Point(338, 357)
        Me.lblVGA2AGCSet.Name = "lblVGA2AGCSet"
        Me.lblVGA2AGCSet.Size = New System.Drawing.Size(91, 13)
        Me.lblVGA2AGCSet.TabIndex = 4
        Me.lblVGA2AGCSet.Text = "VGA2 AGC Set"
        '
        'cbVGA1AGCSet
        '
        Me.cbVGA1AGCSet.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbVGA1AGCSet.FormattingEnabled = True
        Me.cbVGA1AGCSet.Items.AddRange(New Object() {"0dB", "6dB"})
        Me.cbVGA1AGCSet.Location = New System.Drawing.Point(100, 383)
        Me.cbVGA1AGCSet.MinimumSize = New System.Drawing.Size(120, 0)
        Me.cbVGA1AGCSet.Name = "cbVGA1AGCSet"
        Me.cbVGA1AGCSet.Size = New System.Drawing.Size(120, 21)
        Me.cbVGA1AGCSet.TabIndex = 9
        '
        'cbVGA2Gain
        '
        Me.cbVGA2Gain.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbVGA2Gain.FormattingEnabled = True
        Me.cbVGA2Gain.Items.AddRange(New Object() {"Normal", "Bypass"})
        Me.cbVGA2Gain.Location = New System.Drawing.Point(229, 383)
        Me.cbVGA2Gain.MinimumSize = New System.Drawing.Size(85, 0)
        Me.cbVGA2Gain.Name = "cbVGA2Gain"
        Me.cbVGA2Gain.Size = New System.Drawing.Size(85, 21)
        Me.cbVGA2Gain.TabIndex = 10
        '
        'cbVGA2AGCSet
        '
        Me.cbVGA2AGCSet.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbVGA2AGCSet.FormattingEnabled = True
        Me.cbVGA2AGCSet.Items.AddRange(New Object() {"0dB", "1dB", "2dB", "3dB", "4dB", "5dB", "6dB", "7dB", "8dB", "9dB", "10dB", "11dB", "12dB", "13dB", "14dB", "15dB", "16dB", "17dB", "18dB", "19dB", "20dB", "21dB", "22dB", "23dB", "24dB", "25dB", "26dB", "27dB", "28dB", "29dB"})
        Me.cbVGA2AGCSet.Location = New System.Drawing.Point(324, 383)
        Me.cbVGA2AGCSet.MinimumSize = New System.Drawing.Size(120, 0)
        Me.cbVGA2AGCSet.Name = "cbVGA2AGCSet"
        Me.cbVGA2AGCSet.Size = New System.Drawing.Size(120, 21)
        Me.cbVGA2AGCSet.TabIndex = 11
        '
        'cbGainMode
        '
        Me.cbGainMode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbGainMode.FormattingEnabled = True
        Me.cbGainMode.Items.AddRange(New Object() {"0dB", "6dB", "12dB", "18dB"})
        Me.cbGainMode.Location = New System.Drawing.Point(565, 383)
        Me.cbGainMode.MinimumSize = New System.Drawing.Size(80, 0)
        Me.cbGainMode.Name = "cbGainMode"
        Me.cbGainMode.Size = New System.Drawing.Size(80, 21)
        Me.cbGainMode.TabIndex = 24
        '
        'cbEnable
        '
        Me.cbEnable.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbEnable.FormattingEnabled = True
        Me.cbEnable.Items.AddRange(New Object() {"0dB", "6dB", "12dB", "18dB"})
        Me.cbEnable.Location = New System.Drawing.Point(660, 383)
        Me.cbEnable.MinimumSize = New System.Drawing.Size(80, 0)
        Me.cbEnable.Name = "cbEnable"
        Me.cbEnable.Size = New System.Drawing.Size(80, 21)
        Me.cbEnable.TabIndex = 21
        '
        'lblEnable
        '
        Me.lblEnable.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblEnable.AutoSize = True
        Me.lblEnable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnable.Location = New System.Drawing.Point(677, 357)
        Me.lblEnable.Name = "lblEnable"
        Me.lblEnable.Size = New System.Drawing.Size(46, 13)
        Me.lblEnable.TabIndex = 20
        Me.lblEnable.Text = "Enable"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(571, 357)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Gain Mode"
        '
        'lblVGA1Gain
        '
        Me.lblVGA1Gain.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblVGA1Gain.AutoSize = True
        Me.lblVGA1Gain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVGA1Gain.Location = New System.Drawing.Point(13, 357)
        Me.lblVGA1Gain.Name = "lblVGA1Gain"
        Me.lblVGA1Gain.Size = New System.Drawing.Size(69, 13)
        Me.lblVGA1Gain.TabIndex = 1
        Me.lblVGA1Gain.Text = "VGA1 Gain"
        '
        'cbVGA1Gain
        '
        Me.cbVGA1Gain.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbVGA1Gain.FormattingEnabled = True
        Me.cbVGA1Gain.Items.AddRange(New Object() {"0dB", "6dB"})
        Me.cbVGA1Gain.Location = New System.Drawing.Point(5, 383)
        Me.cbVGA1Gain.MinimumSize = New System.Drawing.Size(85, 0)
        Me.cbVGA1Gain.Name = "cbVGA1Gain"
        Me.cbVGA1Gain.Size = New System.Drawing.Size(85, 21)
        Me.cbVGA1Gain.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(472, 357)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "VGA2 SW"
        '
        'cbVGA2Sw
        '
        Me.cbVGA2Sw.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbVGA2Sw.FormattingEnabled = True
        Me.cbVGA2Sw.Items.AddRange(New Object() {"0dB", "6dB"})
        Me.cbVGA2Sw.Location = New System.Drawing.Point(453, 383)
        Me.cbVGA2Sw.MinimumSize = New System.Drawing.Size(100, 0)
        Me.cbVGA2Sw.Name = "cbVGA2Sw"
        Me.cbVGA2Sw.Size = New System.Drawing.Size(100, 21)
        Me.cbVGA2Sw.TabIndex = 26
        '
        'tabPageRegisterView
        '
        Me.tabPageRegisterView.Controls.Add(Me.TableLayoutPanel5)
        Me.tabPageRegisterView.Location = New System.Drawing.Point(4, 22)
        Me.tabPageRegisterView.Name = "tabPageRegisterView"
        Me.tabPageRegisterView.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageRegisterView.Size = New System.Drawing.Size(750, 413)
        Me.tabPageRegisterView.TabIndex = 1
        Me.tabPageRegisterView.Text = "Register View"
        Me.tabPageRegisterView.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoScroll = True
        Me.TableLayoutPanel5.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Outset
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 112.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.cbRegDig_VGA1AGCSet, 2, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.cbRegVal_VGA1AGCSet, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.lblRegName_VGA1AGCSet, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.cbRegVal_VGA1Gain, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblRegName_VGA1Gain, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label6, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label7, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.cbRegDig_VGA1Gain, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lblRegName_VGA2Gain, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.lblRegName_VGA2AGCSet, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.Label3, 0, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.Label4, 0, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.cbRegVal_VGA2Gain, 1, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.cbRegVal_VGA2AGCSet, 1, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.cbRegVal_VGA2Sw, 1, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.cbRegVal_GainMode, 1, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.cbRegDig_VGA2Gain, 2, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.cbRegDig_VGA2AGCSet, 2, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.cbRegDig_VGA2Sw, 2, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.cbRegDig_GainMode, 2, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.lblRegName_Enable, 0, 7)
        Me.TableLayoutPanel5.Controls.Add(Me.cbRegVal_Enable, 1, 7)
        Me.TableLayoutPanel5.Controls.Add(Me.cbRegDig_Enable, 2, 7)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 15
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(744, 407)
        Me.TableLayoutPanel5.TabIndex = 2
        '
        'cbRegDig_VGA1AGCSet
        '
        Me.cbRegDig_VGA1AGCSet.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbRegDig_VGA1AGCSet.FormattingEnabled = True
        Me.cbRegDig_VGA1AGCSet.Location = New System.Drawing.Point(634, 54)
        Me.cbRegDig_VGA1AGCSet.Name = "cbRegDig_VGA1AGCSet"
        Me.cbRegDig_VGA1AGCSet.Size = New System.Drawing.Size(104, 21)
        Me.cbRegDig_VGA1AGCSet.TabIndex = 31
        '
        'cbRegVal_VGA1AGCSet
        '
        Me.cbRegVal_VGA1AGCSet.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbRegVal_VGA1AGCSet.FormattingEnabled = True
        Me.cbRegVal_VGA1AGCSet.Location = New System.Drawing.Point(524, 54)
        Me.cbRegVal_VGA1AGCSet.Name = "cbRegVal_VGA1AGCSet"
        Me.cbRegVal_VGA1AGCSet.Size = New System.Drawing.Size(98, 21)
        Me.cbRegVal_VGA1AGCSet.TabIndex = 16
        '
        'lblRegName_VGA1AGCSet
        '
        Me.lblRegName_VGA1AGCSet.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblRegName_VGA1AGCSet.AutoSize = True
        Me.lblRegName_VGA1AGCSet.Location = New System.Drawing.Point(200, 57)
        Me.lblRegName_VGA1AGCSet.Name = "lblRegName_VGA1AGCSet"
        Me.lblRegName_VGA1AGCSet.Size = New System.Drawing.Size(117, 13)
        Me.lblRegName_VGA1AGCSet.TabIndex = 6
        Me.lblRegName_VGA1AGCSet.Text = "VGA1 AGC SETPOINT"
        '
        'cbRegVal_VGA1Gain
        '
        Me.cbRegVal_VGA1Gain.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbRegVal_VGA1Gain.FormattingEnabled = True
        Me.cbRegVal_VGA1Gain.Location = New System.Drawing.Point(523, 27)
        Me.cbRegVal_VGA1Gain.Name = "cbRegVal_VGA1Gain"
        Me.cbRegVal_VGA1Gain.Size = New System.Drawing.Size(100, 21)
        Me.cbRegVal_VGA1Gain.TabIndex = 0
        '
        'lblRegName_VGA1Gain
        '
        Me.lblRegName_VGA1Gain.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblRegName_VGA1Gain.AutoSize = True
        Me.lblRegName_VGA1Gain.Location = New System.Drawing.Point(227, 30)
        Me.lblRegName_VGA1Gain.Name = "lblRegName_VGA1Gain"
        Me.lblRegName_VGA1Gain.Size = New System.Drawing.Size(64, 13)
        Me.lblRegName_VGA1Gain.TabIndex = 2
        Me.lblRegName_VGA1Gain.Text = "VGA1 GAIN"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(224, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Field Name"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(522, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Functional Value"
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(633, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 20)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Digital Bit Value"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbRegDig_VGA1Gain
        '
        Me.cbRegDig_VGA1Gain.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbRegDig_VGA1Gain.FormattingEnabled = True
        Me.cbRegDig_VGA1Gain.Location = New System.Drawing.Point(634, 27)
        Me.cbRegDig_VGA1Gain.Name = "cbRegDig_VGA1Gain"
        Me.cbRegDig_VGA1Gain.Size = New System.Drawing.Size(104, 21)
        Me.cbRegDig_VGA1Gain.TabIndex = 30
        '
        'lblRegName_VGA2Gain
        '
        Me.lblRegName_VGA2Gain.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblRegName_VGA2Gain.AutoSize = True
        Me.lblRegName_VGA2Gain.Location = New System.Drawing.Point(227, 84)
        Me.lblRegName_VGA2Gain.Name = "lblRegName_VGA2Gain"
        Me.lblRegName_VGA2Gain.Size = New System.Drawing.Size(64, 13)
        Me.lblRegName_VGA2Gain.TabIndex = 8
        Me.lblRegName_VGA2Gain.Text = "VGA2 GAIN"
        '
        'lblRegName_VGA2AGCSet
        '
        Me.lblRegName_VGA2AGCSet.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblRegName_VGA2AGCSet.AutoSize = True
        Me.lblRegName_VGA2AGCSet.Location = New System.Drawing.Point(200, 111)
        Me.lblRegName_VGA2AGCSet.Name = "lblRegName_VGA2AGCSet"
        Me.lblRegName_VGA2AGCSet.Size = New System.Drawing.Size(117, 13)
        Me.lblRegName_VGA2AGCSet.TabIndex = 9
        Me.lblRegName_VGA2AGCSet.Text = "VGA2 AGC SETPOINT"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(217, 138)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "VGA 2 SWITCH"
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(207, 165)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "GAIN MODE (GPIO)"
        '
        'cbRegVal_VGA2Gain
        '
        Me.cbRegVal_VGA2Gain.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbRegVal_VGA2Gain.FormattingEnabled = True
        Me.cbRegVal_VGA2Gain.Location = New System.Drawing.Point(524, 81)
        Me.cbRegVal_VGA2Gain.Name = "cbRegVal_VGA2Gain"
        Me.cbRegVal_VGA2Gain.Size = New System.Drawing.Size(98, 21)
        Me.cbRegVal_VGA2Gain.TabIndex = 18
        '
        'cbRegVal_VGA2AGCSet
        '
        Me.cbRegVal_VGA2AGCSet.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbRegVal_VGA2AGCSet.FormattingEnabled = True
        Me.cbRegVal_VGA2AGCSet.Location = New System.Drawing.Point(524, 108)
        Me.cbRegVal_VGA2AGCSet.Name = "cbRegVal_VGA2AGCSet"
        Me.cbRegVal_VGA2AGCSet.Size = New System.Drawing.Size(98, 21)
        Me.cbRegVal_VGA2AGCSet.TabIndex = 19
        '
        'cbRegVal_VGA2Sw
        '
        Me.cbRegVal_VGA2Sw.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbRegVal_VGA2Sw.FormattingEnabled = True
        Me.cbRegVal_VGA2Sw.Location = New System.Drawing.Point(524, 135)
        Me.cbRegVal_VGA2Sw.Name = "cbRegVal_VGA2Sw"
        Me.cbRegVal_VGA2Sw.Size = New System.Drawing.Size(98, 21)
        Me.cbRegVal_VGA2Sw.TabIndex = 20
        '
        'cbRegVal_GainMode
        '
        Me.cbRegVal_GainMode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbRegVal_GainMode.FormattingEnabled = True
        Me.cbRegVal_GainMode.Location = New System.Drawing.Point(524, 162)
        Me.cbRegVal_GainMode.Name = "cbRegVal_GainMode"
        Me.cbRegVal_GainMode.Size = New System.Drawing.Size(98, 21)
        Me.cbRegVal_GainMode.TabIndex = 28
        '
        'cbRegDig_VGA2Gain
        '
        Me.cbRegDig_VGA2Gain.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbRegDig_VGA2Gain.FormattingEnabled = True
        Me.cbRegDig_VGA2Gain.Location = New System.Drawing.Point(634, 81)
        Me.cbRegDig_VGA2Gain.Name = "cbRegDig_VGA2Gain"
        Me.cbRegDig_VGA2Gain.Size = New System.Drawing.Size(104, 21)
        Me.cbRegDig_VGA2Gain.TabIndex = 33
        '
        'cbRegDig_VGA2AGCSet
        '
        Me.cbRegDig_VGA2AGCSet.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbRegDig_VGA2AGCSet.FormattingEnabled = True
        Me.cbRegDig_VGA2AGCSet.Location = New System.Drawing.Point(634, 108)
        Me.cbRegDig_VGA2AGCSet.Name = "cbRegDig_VGA2AGCSet"
        Me.cbRegDig_VGA2AGCSet.Size = New System.Drawing.Size(104, 21)
        Me.cbRegDig_VGA2AGCSet.TabIndex = 34
        '
        'cbRegDig_VGA2Sw
        '
        Me.cbRegDig_VGA2Sw.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbRegDig_VGA2Sw.FormattingEnabled = True
        Me.cbRegDig_VGA2Sw.Location = New System.Drawing.Point(634, 135)
        Me.cbRegDig_VGA2Sw.Name = "cbRegDig_VGA2Sw"
        Me.cbRegDig_VGA2Sw.Size = New System.Drawing.Size(104, 21)
        Me.cbRegDig_VGA2Sw.TabIndex = 35
        '
        'cbRegDig_GainMode
        '
        Me.cbRegDig_GainMode.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbRegDig_GainMode.FormattingEnabled = True
        Me.cbRegDig_GainMode.Location = New System.Drawing.Point(634, 162)
        Me.cbRegDig_GainMode.Name = "cbRegDig_GainMode"
        Me.cbRegDig_GainMode.Size = New System.Drawing.Size(104, 21)
        Me.cbRegDig_GainMode.TabIndex = 36
        '
        'lblRegName_Enable
        '
        Me.lblRegName_Enable.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblRegName_Enable.AutoSize = True
        Me.lblRegName_Enable.Location = New System.Drawing.Point(217, 192)
        Me.lblRegName_Enable.Name = "lblRegName_Enable"
        Me.lblRegName_Enable.Size = New System.Drawing.Size(84, 13)
        Me.lblRegName_Enable.TabIndex = 26
        Me.lblRegName_Enable.Text = "ENABLE (GPIO)"
        '
        'cbRegVal_Enable
        '
        Me.cbRegVal_Enable.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbRegVal_Enable.FormattingEnabled = True
        Me.cbRegVal_Enable.Location = New System.Drawing.Point(524, 189)
        Me.cbRegVal_Enable.Name = "cbRegVal_Enable"
        Me.cbRegVal_Enable.Size = New System.Drawing.Size(98, 21)
        Me.cbRegVal_Enable.TabIndex = 25
        '
        'cbRegDig_Enable
        '
        Me.cbRegDig_Enable.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cbRegDig_Enable.FormattingEnabled = True
        Me.cbRegDig_Enable.Location = New System.Drawing.Point(634, 189)
        Me.cbRegDig_Enable.Name = "cbRegDig_Enable"
        Me.cbRegDig_Enable.Size = New System.Drawing.Size(104, 21)
        Me.cbRegDig_Enable.TabIndex = 41
        '
        'btnSetDefaults
        '
        Me.btnSetDefaults.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnSetDefaults.Location = New System.Drawing.Point(576, 448)
        Me.btnSetDefaults.Name = "btnSetDefaults"
        Me.btnSetDefaults.Size = New System.Drawing.Size(75, 23)
        Me.btnSetDefaults.TabIndex = 6
        Me.btnSetDefaults.Text = "Set Defaults"
        Me.btnSetDefaults.UseVisualStyleBackColor = True
        '
        'tmrAutoClose
        '
        Me.tmrAutoClose.Interval = 1000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 521)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.mainStatusStrip)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "Contoso F1280 Evaluation Application"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.mainStatusStrip.ResumeLayout(False)
        Me.mainStatusStrip.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.pbCompanyLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.tabMainForm.ResumeLayout(False)
        Me.tabPageControlView.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.pbBlockDiagram, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPageRegisterView.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mainStatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pbCompanyLogo As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAdapterSn As System.Windows.Forms.Label
    Friend WithEvents cbAdapterSerialNumbers As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnUpdateAll As System.Windows.Forms.Button
    Friend WithEvents tabMainForm As System.Windows.Forms.TabControl
    Friend WithEvents tabPageControlView As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pbBlockDiagram As System.Windows.Forms.PictureBox
    Friend WithEvents lblVGA1Gain As System.Windows.Forms.Label
    Friend WithEvents lblVGA1AGCSet As System.Windows.Forms.Label
    Friend WithEvents lblVGA2Gain As System.Windows.Forms.Label
    Friend WithEvents lblVGA2AGCSet As System.Windows.Forms.Label
    Friend WithEvents cbVGA1Gain As System.Windows.Forms.ComboBox
    Friend WithEvents cbVGA1AGCSet As System.Windows.Forms.ComboBox
    Friend WithEvents cbVGA2Gain As System.Windows.Forms.ComboBox
    Friend WithEvents cbVGA2AGCSet As System.Windows.Forms.ComboBox
    Friend WithEvents tabPageRegisterView As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbRegVal_VGA1Gain As System.Windows.Forms.ComboBox
    Friend WithEvents lblRegName_VGA1Gain As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblRegName_VGA2AGCSet As System.Windows.Forms.Label
    Friend WithEvents lblRegName_VGA2Gain As System.Windows.Forms.Label
    Friend WithEvents lblRegName_VGA1AGCSet As System.Windows.Forms.Label
    Friend WithEvents cbRegVal_Enable As System.Windows.Forms.ComboBox
    Friend WithEvents cbRegVal_VGA2Sw As System.Windows.Forms.ComboBox
    Friend WithEvents cbRegVal_VGA2AGCSet As System.Windows.Forms.ComboBox
    Friend WithEvents cbRegVal_VGA2Gain As System.Windows.Forms.ComboBox
    Friend WithEvents cbRegVal_VGA1AGCSet As System.Windows.Forms.ComboBox
    Friend WithEvents lblRegName_Enable As System.Windows.Forms.Label
    Friend WithEvents cbRegVal_GainMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbRegDig_VGA1AGCSet As System.Windows.Forms.ComboBox
    Friend WithEvents cbRegDig_VGA1Gain As System.Windows.Forms.ComboBox
    Friend WithEvents cbRegDig_VGA2Gain As System.Windows.Forms.ComboBox
    Friend WithEvents cbRegDig_VGA2AGCSet As System.Windows.Forms.ComboBox
    Friend WithEvents cbRegDig_VGA2Sw As System.Windows.Forms.ComboBox
    Friend WithEvents cbRegDig_GainMode As System.Windows.Forms.ComboBox
    Friend WithEvents cbRegDig_Enable As System.Windows.Forms.ComboBox
    Friend WithEvents cbEnable As System.Windows.Forms.ComboBox
    Friend WithEvents lblEnable As System.Windows.Forms.Label
    Friend WithEvents cbGainMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents toolStrLblWebLink As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents toolStrLblConnectionStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tmrDutConnection As System.Windows.Forms.Timer
    Friend WithEvents tmrAutoClose As System.Windows.Forms.Timer
    Friend WithEvents InstallIODriversToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EVBConnectionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSetDefaults As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbVGA2Sw As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbChipReadMHz As System.Windows.Forms.ComboBox
    Friend WithEvents cbChipWriteMHz As ComboBox
    Friend WithEvents Label97 As Label
    Friend WithEvents Label135 As Label
End Class
