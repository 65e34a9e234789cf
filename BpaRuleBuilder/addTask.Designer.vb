<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class addTask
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(addTask))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TeDescription = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.sbCancel = New System.Windows.Forms.Button()
        Me.sbSave = New System.Windows.Forms.Button()
        Me.teValueName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tePath = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.teName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbEnabled = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TeDescription)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 131)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(299, 121)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Description:"
        '
        'TeDescription
        '
        Me.TeDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TeDescription.Location = New System.Drawing.Point(3, 16)
        Me.TeDescription.Multiline = True
        Me.TeDescription.Name = "TeDescription"
        Me.TeDescription.Size = New System.Drawing.Size(293, 102)
        Me.TeDescription.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 13)
        Me.Label6.TabIndex = 0
        '
        'sbCancel
        '
        Me.sbCancel.Location = New System.Drawing.Point(230, 255)
        Me.sbCancel.Name = "sbCancel"
        Me.sbCancel.Size = New System.Drawing.Size(75, 23)
        Me.sbCancel.TabIndex = 24
        Me.sbCancel.Text = "Cancel"
        Me.sbCancel.UseVisualStyleBackColor = True
        '
        'sbSave
        '
        Me.sbSave.Location = New System.Drawing.Point(149, 255)
        Me.sbSave.Name = "sbSave"
        Me.sbSave.Size = New System.Drawing.Size(75, 23)
        Me.sbSave.TabIndex = 23
        Me.sbSave.Text = "Save"
        Me.sbSave.UseVisualStyleBackColor = True
        '
        'teValueName
        '
        Me.teValueName.Location = New System.Drawing.Point(173, 78)
        Me.teValueName.Name = "teValueName"
        Me.teValueName.Size = New System.Drawing.Size(132, 20)
        Me.teValueName.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(101, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Task name:"
        '
        'tePath
        '
        Me.tePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tePath.Location = New System.Drawing.Point(93, 32)
        Me.tePath.Multiline = True
        Me.tePath.Name = "tePath"
        Me.tePath.Size = New System.Drawing.Size(212, 40)
        Me.tePath.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(55, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Path:"
        '
        'teName
        '
        Me.teName.Location = New System.Drawing.Point(93, 6)
        Me.teName.Name = "teName"
        Me.teName.Size = New System.Drawing.Size(212, 20)
        Me.teName.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Item Name:"
        '
        'cbEnabled
        '
        Me.cbEnabled.AutoSize = True
        Me.cbEnabled.Location = New System.Drawing.Point(137, 108)
        Me.cbEnabled.Name = "cbEnabled"
        Me.cbEnabled.Size = New System.Drawing.Size(166, 17)
        Me.cbEnabled.TabIndex = 26
        Me.cbEnabled.Text = "This Task Should be Enabled"
        Me.cbEnabled.UseVisualStyleBackColor = True
        '
        'addTask
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(314, 282)
        Me.Controls.Add(Me.cbEnabled)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.sbCancel)
        Me.Controls.Add(Me.sbSave)
        Me.Controls.Add(Me.teValueName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tePath)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.teName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "addTask"
        Me.Text = "Add Scheduled Task Item:"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TeDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents sbCancel As System.Windows.Forms.Button
    Friend WithEvents sbSave As System.Windows.Forms.Button
    Friend WithEvents teValueName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tePath As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents teName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbEnabled As System.Windows.Forms.CheckBox
End Class
