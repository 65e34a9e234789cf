<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAnalyzerMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnalyzerMain))
        Me.lvRules = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.CMSMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiRetry = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenRuleBuilderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiApply = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectFailedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectNoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowALlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowNotApplicableUnfixableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowOnlyFailedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.bgProcess = New System.ComponentModel.BackgroundWorker()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TeDescription = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tcDetails = New System.Windows.Forms.TabControl()
        Me.tpService = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CBEServiceStatus = New System.Windows.Forms.ComboBox()
        Me.teServiceValueName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CBEServiceStartup = New System.Windows.Forms.ComboBox()
        Me.teSVCItemName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tpRegistry = New System.Windows.Forms.TabPage()
        Me.teRegItemName = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.teRegExpectedValue = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.teREGValueName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.teREGPath = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbREGType = New System.Windows.Forms.ComboBox()
        Me.tpIni = New System.Windows.Forms.TabPage()
        Me.teiniExpectedValue = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.teiniValueName = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.teINISection = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.teiniPath = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.teiniName = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tpTask = New System.Windows.Forms.TabPage()
        Me.teTaskPath = New System.Windows.Forms.TextBox()
        Me.cbTaskEnabled = New System.Windows.Forms.CheckBox()
        Me.tetaskValueName = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.teTaskItemName = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tpDetails = New System.Windows.Forms.TabPage()
        Me.teDetails = New System.Windows.Forms.TextBox()
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssicon = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pbMarquee = New System.Windows.Forms.ToolStripProgressBar()
        Me.lcWarningText = New System.Windows.Forms.Label()
        Me.GCoutofbounds = New System.Windows.Forms.GroupBox()
        Me.pbOOB = New System.Windows.Forms.PictureBox()
        Me.teoobActualValue = New System.Windows.Forms.TextBox()
        Me.TeoobExtendedDetails = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CMSMain.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tcDetails.SuspendLayout()
        Me.tpService.SuspendLayout()
        Me.tpRegistry.SuspendLayout()
        Me.tpIni.SuspendLayout()
        Me.tpTask.SuspendLayout()
        Me.tpDetails.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GCoutofbounds.SuspendLayout()
        CType(Me.pbOOB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lvRules
        '
        Me.lvRules.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvRules.CheckBoxes = True
        Me.lvRules.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvRules.FullRowSelect = True
        Me.lvRules.GridLines = True
        Me.lvRules.Location = New System.Drawing.Point(12, 38)
        Me.lvRules.MultiSelect = False
        Me.lvRules.Name = "lvRules"
        Me.lvRules.Size = New System.Drawing.Size(791, 521)
        Me.lvRules.SmallImageList = Me.ImageList
        Me.lvRules.TabIndex = 1
        Me.lvRules.UseCompatibleStateImageBehavior = False
        Me.lvRules.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name:"
        Me.ColumnHeader1.Width = 113
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Type:"
        Me.ColumnHeader3.Width = 137
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Expected Value:"
        Me.ColumnHeader4.Width = 111
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "green.png")
        Me.ImageList.Images.SetKeyName(1, "yellow.png")
        Me.ImageList.Images.SetKeyName(2, "red.png")
        '
        'CMSMain
        '
        Me.CMSMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiRetry})
        Me.CMSMain.Name = "CMSMain"
        Me.CMSMain.Size = New System.Drawing.Size(102, 26)
        '
        'tsmiRetry
        '
        Me.tsmiRetry.Name = "tsmiRetry"
        Me.tsmiRetry.Size = New System.Drawing.Size(101, 22)
        Me.tsmiRetry.Text = "Retry"
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.tsmiApply, Me.SelectToolStripMenuItem, Me.ViewToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1164, 24)
        Me.MenuStrip.TabIndex = 2
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadToolStripMenuItem, Me.ToolStripSeparator3, Me.OpenRuleBuilderToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'LoadToolStripMenuItem
        '
        Me.LoadToolStripMenuItem.Name = "LoadToolStripMenuItem"
        Me.LoadToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.LoadToolStripMenuItem.Text = "Load BPA RuleSet"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(166, 6)
        '
        'OpenRuleBuilderToolStripMenuItem
        '
        Me.OpenRuleBuilderToolStripMenuItem.Name = "OpenRuleBuilderToolStripMenuItem"
        Me.OpenRuleBuilderToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.OpenRuleBuilderToolStripMenuItem.Text = "Open Rule Builder"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(166, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'tsmiApply
        '
        Me.tsmiApply.Enabled = False
        Me.tsmiApply.Name = "tsmiApply"
        Me.tsmiApply.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.tsmiApply.Size = New System.Drawing.Size(82, 20)
        Me.tsmiApply.Text = "Apply Items"
        '
        'SelectToolStripMenuItem
        '
        Me.SelectToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectFailedToolStripMenuItem, Me.ToolStripSeparator2, Me.SelectNoneToolStripMenuItem})
        Me.SelectToolStripMenuItem.Enabled = False
        Me.SelectToolStripMenuItem.Name = "SelectToolStripMenuItem"
        Me.SelectToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.SelectToolStripMenuItem.Text = "Select"
        '
        'SelectFailedToolStripMenuItem
        '
        Me.SelectFailedToolStripMenuItem.Name = "SelectFailedToolStripMenuItem"
        Me.SelectFailedToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectFailedToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.SelectFailedToolStripMenuItem.Text = "Select Failed"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(210, 6)
        '
        'SelectNoneToolStripMenuItem
        '
        Me.SelectNoneToolStripMenuItem.Name = "SelectNoneToolStripMenuItem"
        Me.SelectNoneToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.SelectNoneToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.SelectNoneToolStripMenuItem.Text = "Select None"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowALlToolStripMenuItem, Me.ShowNotApplicableUnfixableToolStripMenuItem, Me.ShowOnlyFailedToolStripMenuItem, Me.ToolStripSeparator4, Me.RefreshAllToolStripMenuItem})
        Me.ViewToolStripMenuItem.Enabled = False
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'ShowALlToolStripMenuItem
        '
        Me.ShowALlToolStripMenuItem.Name = "ShowALlToolStripMenuItem"
        Me.ShowALlToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.ShowALlToolStripMenuItem.Text = "Show All"
        '
        'ShowNotApplicableUnfixableToolStripMenuItem
        '
        Me.ShowNotApplicableUnfixableToolStripMenuItem.Name = "ShowNotApplicableUnfixableToolStripMenuItem"
        Me.ShowNotApplicableUnfixableToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.ShowNotApplicableUnfixableToolStripMenuItem.Text = "Show Not Applicable / Unfixable"
        '
        'ShowOnlyFailedToolStripMenuItem
        '
        Me.ShowOnlyFailedToolStripMenuItem.Name = "ShowOnlyFailedToolStripMenuItem"
        Me.ShowOnlyFailedToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.ShowOnlyFailedToolStripMenuItem.Text = "Show Only Failed"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(242, 6)
        '
        'RefreshAllToolStripMenuItem
        '
        Me.RefreshAllToolStripMenuItem.Name = "RefreshAllToolStripMenuItem"
        Me.RefreshAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.RefreshAllToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.RefreshAllToolStripMenuItem.Text = "Refresh All"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.AboutToolStripMenuItem.Text = "Help"
        '
        'bgProcess
        '
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.tcDetails)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(809, 38)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(343, 331)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "BPA Details:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TeDescription)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 211)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(337, 117)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Description:"
        '
        'TeDescription
        '
        Me.TeDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TeDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeDescription.Location = New System.Drawing.Point(3, 16)
        Me.TeDescription.Multiline = True
        Me.TeDescription.Name = "TeDescription"
        Me.TeDescription.ReadOnly = True
        Me.TeDescription.Size = New System.Drawing.Size(331, 98)
        Me.TeDescription.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 13)
        Me.Label1.TabIndex = 0
        '
        'tcDetails
        '
        Me.tcDetails.Controls.Add(Me.tpService)
        Me.tcDetails.Controls.Add(Me.tpRegistry)
        Me.tcDetails.Controls.Add(Me.tpIni)
        Me.tcDetails.Controls.Add(Me.tpTask)
        Me.tcDetails.Controls.Add(Me.tpDetails)
        Me.tcDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.tcDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tcDetails.Location = New System.Drawing.Point(3, 16)
        Me.tcDetails.Name = "tcDetails"
        Me.tcDetails.SelectedIndex = 0
        Me.tcDetails.Size = New System.Drawing.Size(337, 193)
        Me.tcDetails.TabIndex = 0
        '
        'tpService
        '
        Me.tpService.Controls.Add(Me.Label3)
        Me.tpService.Controls.Add(Me.CBEServiceStatus)
        Me.tpService.Controls.Add(Me.teServiceValueName)
        Me.tpService.Controls.Add(Me.Label4)
        Me.tpService.Controls.Add(Me.Label2)
        Me.tpService.Controls.Add(Me.CBEServiceStartup)
        Me.tpService.Controls.Add(Me.teSVCItemName)
        Me.tpService.Controls.Add(Me.Label5)
        Me.tpService.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpService.Location = New System.Drawing.Point(4, 22)
        Me.tpService.Name = "tpService"
        Me.tpService.Padding = New System.Windows.Forms.Padding(3)
        Me.tpService.Size = New System.Drawing.Size(329, 167)
        Me.tpService.TabIndex = 1
        Me.tpService.Text = "Service:"
        Me.tpService.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(97, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Service Status:"
        '
        'CBEServiceStatus
        '
        Me.CBEServiceStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBEServiceStatus.Enabled = False
        Me.CBEServiceStatus.FormattingEnabled = True
        Me.CBEServiceStatus.Items.AddRange(New Object() {"started", "stopped"})
        Me.CBEServiceStatus.Location = New System.Drawing.Point(182, 85)
        Me.CBEServiceStatus.Name = "CBEServiceStatus"
        Me.CBEServiceStatus.Size = New System.Drawing.Size(132, 21)
        Me.CBEServiceStatus.TabIndex = 34
        '
        'teServiceValueName
        '
        Me.teServiceValueName.Location = New System.Drawing.Point(90, 32)
        Me.teServiceValueName.Name = "teServiceValueName"
        Me.teServiceValueName.ReadOnly = True
        Me.teServiceValueName.Size = New System.Drawing.Size(224, 20)
        Me.teServiceValueName.TabIndex = 33
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Service name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(93, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Service Startup:"
        '
        'CBEServiceStartup
        '
        Me.CBEServiceStartup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBEServiceStartup.Enabled = False
        Me.CBEServiceStartup.FormattingEnabled = True
        Me.CBEServiceStartup.Items.AddRange(New Object() {"Automatic", "Automatic (Delayed)", "Manual", "Disabled"})
        Me.CBEServiceStartup.Location = New System.Drawing.Point(182, 58)
        Me.CBEServiceStartup.Name = "CBEServiceStartup"
        Me.CBEServiceStartup.Size = New System.Drawing.Size(132, 21)
        Me.CBEServiceStartup.TabIndex = 30
        '
        'teSVCItemName
        '
        Me.teSVCItemName.Location = New System.Drawing.Point(76, 6)
        Me.teSVCItemName.Name = "teSVCItemName"
        Me.teSVCItemName.ReadOnly = True
        Me.teSVCItemName.Size = New System.Drawing.Size(238, 20)
        Me.teSVCItemName.TabIndex = 29
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Item Name:"
        '
        'tpRegistry
        '
        Me.tpRegistry.Controls.Add(Me.teRegItemName)
        Me.tpRegistry.Controls.Add(Me.Label10)
        Me.tpRegistry.Controls.Add(Me.teRegExpectedValue)
        Me.tpRegistry.Controls.Add(Me.Label6)
        Me.tpRegistry.Controls.Add(Me.teREGValueName)
        Me.tpRegistry.Controls.Add(Me.Label7)
        Me.tpRegistry.Controls.Add(Me.teREGPath)
        Me.tpRegistry.Controls.Add(Me.Label8)
        Me.tpRegistry.Controls.Add(Me.Label9)
        Me.tpRegistry.Controls.Add(Me.cbREGType)
        Me.tpRegistry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpRegistry.Location = New System.Drawing.Point(4, 22)
        Me.tpRegistry.Name = "tpRegistry"
        Me.tpRegistry.Size = New System.Drawing.Size(329, 167)
        Me.tpRegistry.TabIndex = 2
        Me.tpRegistry.Text = "Registry:"
        Me.tpRegistry.UseVisualStyleBackColor = True
        '
        'teRegItemName
        '
        Me.teRegItemName.Location = New System.Drawing.Point(76, 6)
        Me.teRegItemName.Name = "teRegItemName"
        Me.teRegItemName.ReadOnly = True
        Me.teRegItemName.Size = New System.Drawing.Size(238, 20)
        Me.teRegItemName.TabIndex = 31
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 13)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Item Name:"
        '
        'teRegExpectedValue
        '
        Me.teRegExpectedValue.Location = New System.Drawing.Point(99, 129)
        Me.teRegExpectedValue.Name = "teRegExpectedValue"
        Me.teRegExpectedValue.ReadOnly = True
        Me.teRegExpectedValue.Size = New System.Drawing.Size(215, 20)
        Me.teRegExpectedValue.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 132)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Expected value:"
        '
        'teREGValueName
        '
        Me.teREGValueName.Location = New System.Drawing.Point(99, 103)
        Me.teREGValueName.Name = "teREGValueName"
        Me.teREGValueName.ReadOnly = True
        Me.teREGValueName.Size = New System.Drawing.Size(215, 20)
        Me.teREGValueName.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Value name:"
        '
        'teREGPath
        '
        Me.teREGPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.teREGPath.Location = New System.Drawing.Point(76, 59)
        Me.teREGPath.Multiline = True
        Me.teREGPath.Name = "teREGPath"
        Me.teREGPath.ReadOnly = True
        Me.teREGPath.Size = New System.Drawing.Size(238, 38)
        Me.teREGPath.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 62)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Path:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(142, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Type:"
        '
        'cbREGType
        '
        Me.cbREGType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbREGType.Enabled = False
        Me.cbREGType.FormattingEnabled = True
        Me.cbREGType.Items.AddRange(New Object() {"String", "Expandable String", "Dword"})
        Me.cbREGType.Location = New System.Drawing.Point(182, 32)
        Me.cbREGType.Name = "cbREGType"
        Me.cbREGType.Size = New System.Drawing.Size(132, 21)
        Me.cbREGType.TabIndex = 12
        '
        'tpIni
        '
        Me.tpIni.Controls.Add(Me.teiniExpectedValue)
        Me.tpIni.Controls.Add(Me.Label16)
        Me.tpIni.Controls.Add(Me.teiniValueName)
        Me.tpIni.Controls.Add(Me.Label17)
        Me.tpIni.Controls.Add(Me.teINISection)
        Me.tpIni.Controls.Add(Me.Label18)
        Me.tpIni.Controls.Add(Me.teiniPath)
        Me.tpIni.Controls.Add(Me.Label19)
        Me.tpIni.Controls.Add(Me.teiniName)
        Me.tpIni.Controls.Add(Me.Label20)
        Me.tpIni.Location = New System.Drawing.Point(4, 22)
        Me.tpIni.Name = "tpIni"
        Me.tpIni.Size = New System.Drawing.Size(329, 167)
        Me.tpIni.TabIndex = 3
        Me.tpIni.Text = "INI:"
        Me.tpIni.UseVisualStyleBackColor = True
        '
        'teiniExpectedValue
        '
        Me.teiniExpectedValue.Location = New System.Drawing.Point(162, 140)
        Me.teiniExpectedValue.Name = "teiniExpectedValue"
        Me.teiniExpectedValue.ReadOnly = True
        Me.teiniExpectedValue.Size = New System.Drawing.Size(152, 20)
        Me.teiniExpectedValue.TabIndex = 37
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(72, 143)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(84, 13)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Expected value:"
        '
        'teiniValueName
        '
        Me.teiniValueName.Location = New System.Drawing.Point(162, 116)
        Me.teiniValueName.Name = "teiniValueName"
        Me.teiniValueName.ReadOnly = True
        Me.teiniValueName.Size = New System.Drawing.Size(152, 20)
        Me.teiniValueName.TabIndex = 35
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(96, 97)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 13)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "Ini Section:"
        '
        'teINISection
        '
        Me.teINISection.Location = New System.Drawing.Point(162, 90)
        Me.teINISection.Name = "teINISection"
        Me.teINISection.ReadOnly = True
        Me.teINISection.Size = New System.Drawing.Size(152, 20)
        Me.teINISection.TabIndex = 33
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(90, 119)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 13)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "Value name:"
        '
        'teiniPath
        '
        Me.teiniPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.teiniPath.Location = New System.Drawing.Point(76, 33)
        Me.teiniPath.Multiline = True
        Me.teiniPath.Name = "teiniPath"
        Me.teiniPath.ReadOnly = True
        Me.teiniPath.Size = New System.Drawing.Size(238, 51)
        Me.teiniPath.TabIndex = 31
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(9, 36)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(32, 13)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "Path:"
        '
        'teiniName
        '
        Me.teiniName.Location = New System.Drawing.Point(76, 6)
        Me.teiniName.Name = "teiniName"
        Me.teiniName.ReadOnly = True
        Me.teiniName.Size = New System.Drawing.Size(238, 20)
        Me.teiniName.TabIndex = 29
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(9, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(61, 13)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "Item Name:"
        '
        'tpTask
        '
        Me.tpTask.Controls.Add(Me.teTaskPath)
        Me.tpTask.Controls.Add(Me.cbTaskEnabled)
        Me.tpTask.Controls.Add(Me.tetaskValueName)
        Me.tpTask.Controls.Add(Me.Label11)
        Me.tpTask.Controls.Add(Me.Label12)
        Me.tpTask.Controls.Add(Me.teTaskItemName)
        Me.tpTask.Controls.Add(Me.Label13)
        Me.tpTask.Location = New System.Drawing.Point(4, 22)
        Me.tpTask.Name = "tpTask"
        Me.tpTask.Size = New System.Drawing.Size(329, 167)
        Me.tpTask.TabIndex = 4
        Me.tpTask.Text = "Task:"
        Me.tpTask.UseVisualStyleBackColor = True
        '
        'teTaskPath
        '
        Me.teTaskPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.teTaskPath.Location = New System.Drawing.Point(76, 35)
        Me.teTaskPath.Multiline = True
        Me.teTaskPath.Name = "teTaskPath"
        Me.teTaskPath.ReadOnly = True
        Me.teTaskPath.Size = New System.Drawing.Size(238, 38)
        Me.teTaskPath.TabIndex = 34
        '
        'cbTaskEnabled
        '
        Me.cbTaskEnabled.AutoSize = True
        Me.cbTaskEnabled.Enabled = False
        Me.cbTaskEnabled.Location = New System.Drawing.Point(148, 105)
        Me.cbTaskEnabled.Name = "cbTaskEnabled"
        Me.cbTaskEnabled.Size = New System.Drawing.Size(166, 17)
        Me.cbTaskEnabled.TabIndex = 33
        Me.cbTaskEnabled.Text = "This Task Should be Enabled"
        Me.cbTaskEnabled.UseVisualStyleBackColor = True
        '
        'tetaskValueName
        '
        Me.tetaskValueName.Location = New System.Drawing.Point(78, 79)
        Me.tetaskValueName.Name = "tetaskValueName"
        Me.tetaskValueName.ReadOnly = True
        Me.tetaskValueName.Size = New System.Drawing.Size(236, 20)
        Me.tetaskValueName.TabIndex = 32
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 82)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Task name:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 38)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Path:"
        '
        'teTaskItemName
        '
        Me.teTaskItemName.Location = New System.Drawing.Point(76, 6)
        Me.teTaskItemName.Name = "teTaskItemName"
        Me.teTaskItemName.ReadOnly = True
        Me.teTaskItemName.Size = New System.Drawing.Size(238, 20)
        Me.teTaskItemName.TabIndex = 28
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Item Name:"
        '
        'tpDetails
        '
        Me.tpDetails.Controls.Add(Me.teDetails)
        Me.tpDetails.Location = New System.Drawing.Point(4, 22)
        Me.tpDetails.Name = "tpDetails"
        Me.tpDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDetails.Size = New System.Drawing.Size(329, 167)
        Me.tpDetails.TabIndex = 0
        Me.tpDetails.Text = "Details:"
        Me.tpDetails.UseVisualStyleBackColor = True
        '
        'teDetails
        '
        Me.teDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.teDetails.Enabled = False
        Me.teDetails.Location = New System.Drawing.Point(3, 3)
        Me.teDetails.Multiline = True
        Me.teDetails.Name = "teDetails"
        Me.teDetails.Size = New System.Drawing.Size(323, 161)
        Me.teDetails.TabIndex = 3
        '
        'OFD
        '
        Me.OFD.CheckFileExists = False
        Me.OFD.Filter = "XML Files" & Global.Microsoft.VisualBasic.ChrW(124) & "*.xml" & Global.Microsoft.VisualBasic.ChrW(124) & "All files" & Global.Microsoft.VisualBasic.ChrW(124) & "*.*"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssicon, Me.TSStatus, Me.ToolStripStatusLabel2, Me.pbMarquee})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 577)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1164, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssicon
        '
        Me.tssicon.Name = "tssicon"
        Me.tssicon.Size = New System.Drawing.Size(0, 17)
        '
        'TSStatus
        '
        Me.TSStatus.Name = "TSStatus"
        Me.TSStatus.Size = New System.Drawing.Size(133, 17)
        Me.TSStatus.Text = "Load A BPA to continue"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(1016, 17)
        Me.ToolStripStatusLabel2.Spring = True
        '
        'pbMarquee
        '
        Me.pbMarquee.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.pbMarquee.MarqueeAnimationSpeed = 5
        Me.pbMarquee.Name = "pbMarquee"
        Me.pbMarquee.Size = New System.Drawing.Size(100, 16)
        Me.pbMarquee.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pbMarquee.Visible = False
        '
        'lcWarningText
        '
        Me.lcWarningText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcWarningText.AutoSize = True
        Me.lcWarningText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcWarningText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lcWarningText.Location = New System.Drawing.Point(19, 131)
        Me.lcWarningText.Name = "lcWarningText"
        Me.lcWarningText.Size = New System.Drawing.Size(274, 13)
        Me.lcWarningText.TabIndex = 8
        Me.lcWarningText.Text = "Note: This item cannot be resolved by the tool."
        Me.lcWarningText.Visible = False
        '
        'GCoutofbounds
        '
        Me.GCoutofbounds.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GCoutofbounds.Controls.Add(Me.pbOOB)
        Me.GCoutofbounds.Controls.Add(Me.teoobActualValue)
        Me.GCoutofbounds.Controls.Add(Me.TeoobExtendedDetails)
        Me.GCoutofbounds.Controls.Add(Me.lcWarningText)
        Me.GCoutofbounds.Controls.Add(Me.Label15)
        Me.GCoutofbounds.Controls.Add(Me.Label14)
        Me.GCoutofbounds.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GCoutofbounds.Location = New System.Drawing.Point(809, 375)
        Me.GCoutofbounds.Name = "GCoutofbounds"
        Me.GCoutofbounds.Size = New System.Drawing.Size(343, 157)
        Me.GCoutofbounds.TabIndex = 9
        Me.GCoutofbounds.TabStop = False
        Me.GCoutofbounds.Text = "Out of Bounds:"
        '
        'pbOOB
        '
        Me.pbOOB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbOOB.Location = New System.Drawing.Point(320, 27)
        Me.pbOOB.Name = "pbOOB"
        Me.pbOOB.Size = New System.Drawing.Size(16, 16)
        Me.pbOOB.TabIndex = 37
        Me.pbOOB.TabStop = False
        '
        'teoobActualValue
        '
        Me.teoobActualValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.teoobActualValue.Location = New System.Drawing.Point(92, 25)
        Me.teoobActualValue.Name = "teoobActualValue"
        Me.teoobActualValue.ReadOnly = True
        Me.teoobActualValue.Size = New System.Drawing.Size(222, 20)
        Me.teoobActualValue.TabIndex = 36
        '
        'TeoobExtendedDetails
        '
        Me.TeoobExtendedDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TeoobExtendedDetails.Location = New System.Drawing.Point(19, 84)
        Me.TeoobExtendedDetails.Multiline = True
        Me.TeoobExtendedDetails.Name = "TeoobExtendedDetails"
        Me.TeoobExtendedDetails.ReadOnly = True
        Me.TeoobExtendedDetails.Size = New System.Drawing.Size(317, 38)
        Me.TeoobExtendedDetails.TabIndex = 35
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(16, 57)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Extended details:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(16, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Actual Value:"
        '
        'frmAnalyzerMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1164, 599)
        Me.Controls.Add(Me.GCoutofbounds)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lvRules)
        Me.Controls.Add(Me.MenuStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "frmAnalyzerMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BP Analyzer"
        Me.CMSMain.ResumeLayout(False)
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tcDetails.ResumeLayout(False)
        Me.tpService.ResumeLayout(False)
        Me.tpService.PerformLayout()
        Me.tpRegistry.ResumeLayout(False)
        Me.tpRegistry.PerformLayout()
        Me.tpIni.ResumeLayout(False)
        Me.tpIni.PerformLayout()
        Me.tpTask.ResumeLayout(False)
        Me.tpTask.PerformLayout()
        Me.tpDetails.ResumeLayout(False)
        Me.tpDetails.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GCoutofbounds.ResumeLayout(False)
        Me.GCoutofbounds.PerformLayout()
        CType(Me.pbOOB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvRules As System.Windows.Forms.ListView
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents LoadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMSMain As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiRetry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bgProcess As System.ComponentModel.BackgroundWorker
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents SelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectFailedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectNoneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TSStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pbMarquee As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ShowOnlyFailedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tcDetails As System.Windows.Forms.TabControl
    Friend WithEvents tpDetails As System.Windows.Forms.TabPage
    Friend WithEvents teDetails As System.Windows.Forms.TextBox
    Friend WithEvents tpService As System.Windows.Forms.TabPage
    Friend WithEvents tpRegistry As System.Windows.Forms.TabPage
    Friend WithEvents tpIni As System.Windows.Forms.TabPage
    Friend WithEvents tpTask As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBEServiceStatus As System.Windows.Forms.ComboBox
    Friend WithEvents teServiceValueName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBEServiceStartup As System.Windows.Forms.ComboBox
    Friend WithEvents teSVCItemName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents teRegItemName As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents teRegExpectedValue As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents teREGValueName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents teREGPath As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbREGType As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TeDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents teTaskPath As System.Windows.Forms.TextBox
    Friend WithEvents cbTaskEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents tetaskValueName As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents teTaskItemName As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lcWarningText As System.Windows.Forms.Label
    Friend WithEvents ShowNotApplicableUnfixableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowALlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiApply As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GCoutofbounds As System.Windows.Forms.GroupBox
    Friend WithEvents teoobActualValue As System.Windows.Forms.TextBox
    Friend WithEvents TeoobExtendedDetails As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents pbOOB As System.Windows.Forms.PictureBox
    Friend WithEvents OpenRuleBuilderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents teiniExpectedValue As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents teiniValueName As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents teINISection As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents teiniPath As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents teiniName As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tssicon As System.Windows.Forms.ToolStripStatusLabel
End Class
