<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Register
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Register))
        Me.GroupBox1_Register = New System.Windows.Forms.GroupBox()
        Me.TextBox_Company = New System.Windows.Forms.TextBox()
        Me.Label_Company = New System.Windows.Forms.Label()
        Me.TextBox_Code = New System.Windows.Forms.TextBox()
        Me.TextBox_Email = New System.Windows.Forms.TextBox()
        Me.TextBox_Name = New System.Windows.Forms.TextBox()
        Me.Label_Code = New System.Windows.Forms.Label()
        Me.Label_Email = New System.Windows.Forms.Label()
        Me.Label_Name = New System.Windows.Forms.Label()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Label_Info = New System.Windows.Forms.Label()
        Me.GroupBox1_Register.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1_Register
        '
        Me.GroupBox1_Register.Controls.Add(Me.TextBox_Company)
        Me.GroupBox1_Register.Controls.Add(Me.Label_Company)
        Me.GroupBox1_Register.Controls.Add(Me.TextBox_Code)
        Me.GroupBox1_Register.Controls.Add(Me.TextBox_Email)
        Me.GroupBox1_Register.Controls.Add(Me.TextBox_Name)
        Me.GroupBox1_Register.Controls.Add(Me.Label_Code)
        Me.GroupBox1_Register.Controls.Add(Me.Label_Email)
        Me.GroupBox1_Register.Controls.Add(Me.Label_Name)
        Me.GroupBox1_Register.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1_Register.Name = "GroupBox1_Register"
        Me.GroupBox1_Register.Size = New System.Drawing.Size(397, 142)
        Me.GroupBox1_Register.TabIndex = 0
        Me.GroupBox1_Register.TabStop = False
        Me.GroupBox1_Register.Text = "Rekisteröi ohjelma"
        '
        'TextBox_Company
        '
        Me.TextBox_Company.Location = New System.Drawing.Point(187, 49)
        Me.TextBox_Company.MaxLength = 200
        Me.TextBox_Company.Name = "TextBox_Company"
        Me.TextBox_Company.Size = New System.Drawing.Size(194, 20)
        Me.TextBox_Company.TabIndex = 2
        '
        'Label_Company
        '
        Me.Label_Company.AutoSize = True
        Me.Label_Company.Location = New System.Drawing.Point(6, 56)
        Me.Label_Company.Name = "Label_Company"
        Me.Label_Company.Size = New System.Drawing.Size(32, 13)
        Me.Label_Company.TabIndex = 6
        Me.Label_Company.Text = "Yritys"
        '
        'TextBox_Code
        '
        Me.TextBox_Code.Location = New System.Drawing.Point(187, 103)
        Me.TextBox_Code.MaxLength = 200
        Me.TextBox_Code.Name = "TextBox_Code"
        Me.TextBox_Code.Size = New System.Drawing.Size(194, 20)
        Me.TextBox_Code.TabIndex = 4
        '
        'TextBox_Email
        '
        Me.TextBox_Email.Location = New System.Drawing.Point(187, 77)
        Me.TextBox_Email.MaxLength = 200
        Me.TextBox_Email.Name = "TextBox_Email"
        Me.TextBox_Email.Size = New System.Drawing.Size(194, 20)
        Me.TextBox_Email.TabIndex = 3
        '
        'TextBox_Name
        '
        Me.TextBox_Name.Location = New System.Drawing.Point(187, 23)
        Me.TextBox_Name.MaxLength = 200
        Me.TextBox_Name.Name = "TextBox_Name"
        Me.TextBox_Name.Size = New System.Drawing.Size(194, 20)
        Me.TextBox_Name.TabIndex = 1
        '
        'Label_Code
        '
        Me.Label_Code.AutoSize = True
        Me.Label_Code.Location = New System.Drawing.Point(6, 110)
        Me.Label_Code.Name = "Label_Code"
        Me.Label_Code.Size = New System.Drawing.Size(76, 13)
        Me.Label_Code.TabIndex = 2
        Me.Label_Code.Text = "Aktivointikoodi"
        '
        'Label_Email
        '
        Me.Label_Email.AutoSize = True
        Me.Label_Email.Location = New System.Drawing.Point(6, 84)
        Me.Label_Email.Name = "Label_Email"
        Me.Label_Email.Size = New System.Drawing.Size(60, 13)
        Me.Label_Email.TabIndex = 1
        Me.Label_Email.Text = "Sähköposti"
        '
        'Label_Name
        '
        Me.Label_Name.AutoSize = True
        Me.Label_Name.Location = New System.Drawing.Point(6, 31)
        Me.Label_Name.Name = "Label_Name"
        Me.Label_Name.Size = New System.Drawing.Size(27, 13)
        Me.Label_Name.TabIndex = 0
        Me.Label_Name.Text = "Nimi"
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Location = New System.Drawing.Point(13, 162)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(114, 23)
        Me.Button_Cancel.TabIndex = 1
        Me.Button_Cancel.Text = "Peruuta"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(296, 162)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(114, 23)
        Me.Button_Save.TabIndex = 5
        Me.Button_Save.Text = "Tallenna"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Label_Info
        '
        Me.Label_Info.Location = New System.Drawing.Point(13, 192)
        Me.Label_Info.Name = "Label_Info"
        Me.Label_Info.Size = New System.Drawing.Size(397, 52)
        Me.Label_Info.TabIndex = 3
        Me.Label_Info.Text = "Label_Info"
        '
        'Form_Register
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 253)
        Me.Controls.Add(Me.Label_Info)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.GroupBox1_Register)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Register"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Rekisteröidy"
        Me.TopMost = True
        Me.GroupBox1_Register.ResumeLayout(False)
        Me.GroupBox1_Register.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1_Register As Windows.Forms.GroupBox
    Friend WithEvents TextBox_Company As Windows.Forms.TextBox
    Friend WithEvents Label_Company As Windows.Forms.Label
    Friend WithEvents TextBox_Code As Windows.Forms.TextBox
    Friend WithEvents TextBox_Email As Windows.Forms.TextBox
    Friend WithEvents TextBox_Name As Windows.Forms.TextBox
    Friend WithEvents Label_Code As Windows.Forms.Label
    Friend WithEvents Label_Email As Windows.Forms.Label
    Friend WithEvents Label_Name As Windows.Forms.Label
    Friend WithEvents Button_Cancel As Windows.Forms.Button
    Friend WithEvents Button_Save As Windows.Forms.Button
    Friend WithEvents Label_Info As Windows.Forms.Label
End Class
