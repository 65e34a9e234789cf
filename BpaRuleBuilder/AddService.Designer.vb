<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddService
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddService))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TeDescription = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.sbCancel = New System.Windows.Forms.Button()
        Me.sbSave = New System.Windows.Forms.Button()
        Me.teValueName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CBEStartup = New System.Windows.Forms.ComboBox()
        Me.teName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CBEStatus = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TeDescription)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 134)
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
        Me.sbCancel.Location = New System.Drawing.Point(232, 261)
        Me.sbCancel.Name = "sbCancel"
        Me.sbCancel.Size = New System.Drawing.Size(75, 23)
        Me.sbCancel.TabIndex = 24
        Me.sbCancel.Text = "Cancel"
        Me.sbCancel.UseVisualStyleBackColor = True
        '
        'sbSave
        '
        Me.sbSave.Location = New System.Drawing.Point(151, 261)
        Me.sbSave.Name = "sbSave"
        Me.sbSave.Size = New System.Drawing.Size(75, 23)
        Me.sbSave.TabIndex = 23
        Me.sbSave.Text = "Save"
        Me.sbSave.UseVisualStyleBackColor = True
        '
        'teValueName
        '
        Me.teValueName.Location = New System.Drawing.Point(176, 32)
        Me.teValueName.Name = "teValueName"
        Me.teValueName.Size = New System.Drawing.Size(132, 20)
        Me.teValueName.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(24, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Service name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Service Startup:"
        '
        'CBEStartup
        '
        Me.CBEStartup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBEStartup.FormattingEnabled = True
        Me.CBEStartup.Items.AddRange(New Object() {"Automatic", "Automatic (Delayed)", "Manual", "Disabled"})
        Me.CBEStartup.Location = New System.Drawing.Point(176, 61)
        Me.CBEStartup.Name = "CBEStartup"
        Me.CBEStartup.Size = New System.Drawing.Size(132, 21)
        Me.CBEStartup.TabIndex = 15
        '
        'teName
        '
        Me.teName.Location = New System.Drawing.Point(96, 6)
        Me.teName.Name = "teName"
        Me.teName.Size = New System.Drawing.Size(212, 20)
        Me.teName.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Item Name:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Service Status:"
        '
        'CBEStatus
        '
        Me.CBEStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBEStatus.FormattingEnabled = True
        Me.CBEStatus.Items.AddRange(New Object() {"started", "stopped"})
        Me.CBEStatus.Location = New System.Drawing.Point(176, 89)
        Me.CBEStatus.Name = "CBEStatus"
        Me.CBEStatus.Size = New System.Drawing.Size(132, 21)
        Me.CBEStatus.TabIndex = 26
        '
        'AddService
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(316, 296)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CBEStatus)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.sbCancel)
        Me.Controls.Add(Me.sbSave)
        Me.Controls.Add(Me.teValueName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CBEStartup)
        Me.Controls.Add(Me.teName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddService"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Service Item:"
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBEStartup As System.Windows.Forms.ComboBox
    Friend WithEvents teName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBEStatus As System.Windows.Forms.ComboBox
End Class
