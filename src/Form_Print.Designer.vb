<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Print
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Print))
        Me.GroupBox_SelectPrinter = New System.Windows.Forms.GroupBox()
        Me.ListBox_Tulostin = New System.Windows.Forms.ListBox()
        Me.GroupBox_Asetukset = New System.Windows.Forms.GroupBox()
        Me.CheckBox_CenterPaper = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Fit2Page = New System.Windows.Forms.CheckBox()
        Me.Button_Print = New System.Windows.Forms.Button()
        Me.GroupBox_SelectPrinter.SuspendLayout()
        Me.GroupBox_Asetukset.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_SelectPrinter
        '
        Me.GroupBox_SelectPrinter.Controls.Add(Me.ListBox_Tulostin)
        Me.GroupBox_SelectPrinter.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox_SelectPrinter.Name = "GroupBox_SelectPrinter"
        Me.GroupBox_SelectPrinter.Size = New System.Drawing.Size(386, 89)
        Me.GroupBox_SelectPrinter.TabIndex = 0
        Me.GroupBox_SelectPrinter.TabStop = False
        Me.GroupBox_SelectPrinter.Text = "Tulostin"
        '
        'ListBox_Tulostin
        '
        Me.ListBox_Tulostin.FormattingEnabled = True
        Me.ListBox_Tulostin.Location = New System.Drawing.Point(6, 19)
        Me.ListBox_Tulostin.Name = "ListBox_Tulostin"
        Me.ListBox_Tulostin.Size = New System.Drawing.Size(374, 56)
        Me.ListBox_Tulostin.TabIndex = 0
        '
        'GroupBox_Asetukset
        '
        Me.GroupBox_Asetukset.Controls.Add(Me.CheckBox_Fit2Page)
        Me.GroupBox_Asetukset.Controls.Add(Me.CheckBox_CenterPaper)
        Me.GroupBox_Asetukset.Location = New System.Drawing.Point(13, 109)
        Me.GroupBox_Asetukset.Name = "GroupBox_Asetukset"
        Me.GroupBox_Asetukset.Size = New System.Drawing.Size(386, 72)
        Me.GroupBox_Asetukset.TabIndex = 1
        Me.GroupBox_Asetukset.TabStop = False
        Me.GroupBox_Asetukset.Text = "Asetukset"
        '
        'CheckBox_CenterPaper
        '
        Me.CheckBox_CenterPaper.AutoSize = True
        Me.CheckBox_CenterPaper.Location = New System.Drawing.Point(17, 20)
        Me.CheckBox_CenterPaper.Name = "CheckBox_CenterPaper"
        Me.CheckBox_CenterPaper.Size = New System.Drawing.Size(103, 17)
        Me.CheckBox_CenterPaper.TabIndex = 0
        Me.CheckBox_CenterPaper.Text = "Keskitä paperille"
        Me.CheckBox_CenterPaper.UseVisualStyleBackColor = True
        '
        'CheckBox_Fit2Page
        '
        Me.CheckBox_Fit2Page.AutoSize = True
        Me.CheckBox_Fit2Page.Location = New System.Drawing.Point(17, 43)
        Me.CheckBox_Fit2Page.Name = "CheckBox_Fit2Page"
        Me.CheckBox_Fit2Page.Size = New System.Drawing.Size(98, 17)
        Me.CheckBox_Fit2Page.TabIndex = 1
        Me.CheckBox_Fit2Page.Text = "Sovita paperille"
        Me.CheckBox_Fit2Page.UseVisualStyleBackColor = True
        '
        'Button_Print
        '
        Me.Button_Print.Location = New System.Drawing.Point(13, 188)
        Me.Button_Print.Name = "Button_Print"
        Me.Button_Print.Size = New System.Drawing.Size(115, 23)
        Me.Button_Print.TabIndex = 2
        Me.Button_Print.Text = "Tulosta"
        Me.Button_Print.UseVisualStyleBackColor = True
        '
        'Form_Print
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(418, 229)
        Me.Controls.Add(Me.Button_Print)
        Me.Controls.Add(Me.GroupBox_Asetukset)
        Me.Controls.Add(Me.GroupBox_SelectPrinter)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Print"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tulosta"
        Me.TopMost = True
        Me.GroupBox_SelectPrinter.ResumeLayout(False)
        Me.GroupBox_Asetukset.ResumeLayout(False)
        Me.GroupBox_Asetukset.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_SelectPrinter As System.Windows.Forms.GroupBox
    Friend WithEvents ListBox_Tulostin As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox_Asetukset As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_Fit2Page As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CenterPaper As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Print As System.Windows.Forms.Button
End Class
