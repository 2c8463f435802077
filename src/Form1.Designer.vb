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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel_Filename = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_Measurement = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_cordinates = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Menu_File = New System.Windows.Forms.MenuStrip()
        Me.mnu_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvaaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TulostaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TallennaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VertailuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PunakynäToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LopetaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KatseleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KäännäToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AstettaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AstettaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AstettaToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AsetuksetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PunakynäToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeveysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OhutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NormaaliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaksuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VäriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PunainenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MustaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValkoinenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SininenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VihreäToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeltainenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TilaaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RekisteröiToolStripMenuItem_Register = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApuaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OhjelmastaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl_Header = New System.Windows.Forms.TabControl()
        Me.TabPage_View = New System.Windows.Forms.TabPage()
        Me.lblPage = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.BTN_search = New System.Windows.Forms.Button()
        Me.TXT_search = New System.Windows.Forms.TextBox()
        Me.BTN_avaa = New System.Windows.Forms.Button()
        Me.BTN_zoomout = New System.Windows.Forms.Button()
        Me.BTN_zoomin = New System.Windows.Forms.Button()
        Me.BTN_selectarea = New System.Windows.Forms.Button()
        Me.BTN_fit2screen = New System.Windows.Forms.Button()
        Me.TabPage_Redline = New System.Windows.Forms.TabPage()
        Me.BTN_select = New System.Windows.Forms.Button()
        Me.BTN_cancel = New System.Windows.Forms.Button()
        Me.BTN_pilvi = New System.Windows.Forms.Button()
        Me.BTN_arrow = New System.Windows.Forms.Button()
        Me.BTN_round = New System.Windows.Forms.Button()
        Me.BTN_nelio = New System.Windows.Forms.Button()
        Me.BTN_text = New System.Windows.Forms.Button()
        Me.BTN_draw = New System.Windows.Forms.Button()
        Me.TabPage_Measure = New System.Windows.Forms.TabPage()
        Me.BTN_kalibroi = New System.Windows.Forms.Button()
        Me.BTN_pintaala = New System.Windows.Forms.Button()
        Me.BTN_etaisyys = New System.Windows.Forms.Button()
        Me.TabPage_Checks = New System.Windows.Forms.TabPage()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button_Reject = New System.Windows.Forms.Button()
        Me.Button_Accept = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox_Compare = New System.Windows.Forms.GroupBox()
        Me.BTN_markchanges = New System.Windows.Forms.Button()
        Me.BTN_compare_find_changes = New System.Windows.Forms.Button()
        Me.BTN_closecompare = New System.Windows.Forms.Button()
        Me.BTN_AddCompare = New System.Windows.Forms.Button()
        Me.GroupBox_Information = New System.Windows.Forms.GroupBox()
        Me.lblResolution = New System.Windows.Forms.Label()
        Me.lblPens = New System.Windows.Forms.Label()
        Me.lblPagesize = New System.Windows.Forms.Label()
        Me.lblPageCount = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.AxScviewer1 = New AxSCVIEWERLib.AxScviewer()
        Me.StatusStrip1.SuspendLayout()
        Me.Menu_File.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl_Header.SuspendLayout()
        Me.TabPage_View.SuspendLayout()
        Me.TabPage_Redline.SuspendLayout()
        Me.TabPage_Measure.SuspendLayout()
        Me.TabPage_Checks.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox_Compare.SuspendLayout()
        Me.GroupBox_Information.SuspendLayout()
        CType(Me.AxScviewer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_Filename, Me.ToolStripStatusLabel_Measurement, Me.ToolStripStatusLabel_cordinates})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 739)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1264, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel_Filename
        '
        Me.ToolStripStatusLabel_Filename.Name = "ToolStripStatusLabel_Filename"
        Me.ToolStripStatusLabel_Filename.Size = New System.Drawing.Size(166, 17)
        Me.ToolStripStatusLabel_Filename.Text = "ToolStripStatusLabel_Filename"
        '
        'ToolStripStatusLabel_Measurement
        '
        Me.ToolStripStatusLabel_Measurement.Name = "ToolStripStatusLabel_Measurement"
        Me.ToolStripStatusLabel_Measurement.Size = New System.Drawing.Size(191, 17)
        Me.ToolStripStatusLabel_Measurement.Text = "ToolStripStatusLabel_Measurement"
        '
        'ToolStripStatusLabel_cordinates
        '
        Me.ToolStripStatusLabel_cordinates.Name = "ToolStripStatusLabel_cordinates"
        Me.ToolStripStatusLabel_cordinates.Size = New System.Drawing.Size(173, 17)
        Me.ToolStripStatusLabel_cordinates.Text = "ToolStripStatusLabel_cordinates"
        '
        'Menu_File
        '
        Me.Menu_File.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_File, Me.KatseleToolStripMenuItem, Me.AsetuksetToolStripMenuItem, Me.TilaaToolStripMenuItem, Me.RekisteröiToolStripMenuItem_Register, Me.ApuaToolStripMenuItem})
        Me.Menu_File.Location = New System.Drawing.Point(0, 0)
        Me.Menu_File.Name = "Menu_File"
        Me.Menu_File.Size = New System.Drawing.Size(1264, 24)
        Me.Menu_File.TabIndex = 1
        Me.Menu_File.Text = "Menu_File"
        '
        'mnu_File
        '
        Me.mnu_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AvaaToolStripMenuItem, Me.TulostaToolStripMenuItem, Me.TallennaToolStripMenuItem, Me.ExportToolStripMenuItem, Me.LopetaToolStripMenuItem})
        Me.mnu_File.Name = "mnu_File"
        Me.mnu_File.Size = New System.Drawing.Size(64, 20)
        Me.mnu_File.Text = "Tiedosto"
        '
        'AvaaToolStripMenuItem
        '
        Me.AvaaToolStripMenuItem.Name = "AvaaToolStripMenuItem"
        Me.AvaaToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.AvaaToolStripMenuItem.Text = "Avaa"
        '
        'TulostaToolStripMenuItem
        '
        Me.TulostaToolStripMenuItem.Enabled = False
        Me.TulostaToolStripMenuItem.Name = "TulostaToolStripMenuItem"
        Me.TulostaToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.TulostaToolStripMenuItem.Text = "Tulosta"
        '
        'TallennaToolStripMenuItem
        '
        Me.TallennaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VertailuToolStripMenuItem, Me.PunakynäToolStripMenuItem1})
        Me.TallennaToolStripMenuItem.Enabled = False
        Me.TallennaToolStripMenuItem.Name = "TallennaToolStripMenuItem"
        Me.TallennaToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.TallennaToolStripMenuItem.Text = "Tallenna"
        '
        'VertailuToolStripMenuItem
        '
        Me.VertailuToolStripMenuItem.Enabled = False
        Me.VertailuToolStripMenuItem.Name = "VertailuToolStripMenuItem"
        Me.VertailuToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.VertailuToolStripMenuItem.Text = "Vertailu"
        '
        'PunakynäToolStripMenuItem1
        '
        Me.PunakynäToolStripMenuItem1.Name = "PunakynäToolStripMenuItem1"
        Me.PunakynäToolStripMenuItem1.Size = New System.Drawing.Size(126, 22)
        Me.PunakynäToolStripMenuItem1.Text = "Punakynä"
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Enabled = False
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.ExportToolStripMenuItem.Text = "Export"
        '
        'LopetaToolStripMenuItem
        '
        Me.LopetaToolStripMenuItem.Name = "LopetaToolStripMenuItem"
        Me.LopetaToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.LopetaToolStripMenuItem.Text = "Lopeta"
        '
        'KatseleToolStripMenuItem
        '
        Me.KatseleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KäännäToolStripMenuItem})
        Me.KatseleToolStripMenuItem.Name = "KatseleToolStripMenuItem"
        Me.KatseleToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.KatseleToolStripMenuItem.Text = "Katsele"
        '
        'KäännäToolStripMenuItem
        '
        Me.KäännäToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AstettaToolStripMenuItem, Me.AstettaToolStripMenuItem1, Me.AstettaToolStripMenuItem2})
        Me.KäännäToolStripMenuItem.Enabled = False
        Me.KäännäToolStripMenuItem.Name = "KäännäToolStripMenuItem"
        Me.KäännäToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.KäännäToolStripMenuItem.Text = "Käännä"
        '
        'AstettaToolStripMenuItem
        '
        Me.AstettaToolStripMenuItem.Name = "AstettaToolStripMenuItem"
        Me.AstettaToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.AstettaToolStripMenuItem.Text = "90 astetta"
        '
        'AstettaToolStripMenuItem1
        '
        Me.AstettaToolStripMenuItem1.Name = "AstettaToolStripMenuItem1"
        Me.AstettaToolStripMenuItem1.Size = New System.Drawing.Size(130, 22)
        Me.AstettaToolStripMenuItem1.Text = "180 astetta"
        '
        'AstettaToolStripMenuItem2
        '
        Me.AstettaToolStripMenuItem2.Name = "AstettaToolStripMenuItem2"
        Me.AstettaToolStripMenuItem2.Size = New System.Drawing.Size(130, 22)
        Me.AstettaToolStripMenuItem2.Text = "270 astetta"
        '
        'AsetuksetToolStripMenuItem
        '
        Me.AsetuksetToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PunakynäToolStripMenuItem})
        Me.AsetuksetToolStripMenuItem.Name = "AsetuksetToolStripMenuItem"
        Me.AsetuksetToolStripMenuItem.Size = New System.Drawing.Size(70, 20)
        Me.AsetuksetToolStripMenuItem.Text = "Asetukset"
        '
        'PunakynäToolStripMenuItem
        '
        Me.PunakynäToolStripMenuItem.CheckOnClick = True
        Me.PunakynäToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LeveysToolStripMenuItem, Me.VäriToolStripMenuItem})
        Me.PunakynäToolStripMenuItem.Name = "PunakynäToolStripMenuItem"
        Me.PunakynäToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.PunakynäToolStripMenuItem.Text = "Punakynä"
        '
        'LeveysToolStripMenuItem
        '
        Me.LeveysToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OhutToolStripMenuItem, Me.NormaaliToolStripMenuItem, Me.PaksuToolStripMenuItem})
        Me.LeveysToolStripMenuItem.Name = "LeveysToolStripMenuItem"
        Me.LeveysToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.LeveysToolStripMenuItem.Text = "Leveys"
        '
        'OhutToolStripMenuItem
        '
        Me.OhutToolStripMenuItem.Name = "OhutToolStripMenuItem"
        Me.OhutToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.OhutToolStripMenuItem.Text = "Ohut"
        '
        'NormaaliToolStripMenuItem
        '
        Me.NormaaliToolStripMenuItem.Name = "NormaaliToolStripMenuItem"
        Me.NormaaliToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.NormaaliToolStripMenuItem.Text = "Normaali"
        '
        'PaksuToolStripMenuItem
        '
        Me.PaksuToolStripMenuItem.Name = "PaksuToolStripMenuItem"
        Me.PaksuToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.PaksuToolStripMenuItem.Text = "Paksu"
        '
        'VäriToolStripMenuItem
        '
        Me.VäriToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PunainenToolStripMenuItem, Me.MustaToolStripMenuItem, Me.ValkoinenToolStripMenuItem, Me.SininenToolStripMenuItem, Me.VihreäToolStripMenuItem, Me.KeltainenToolStripMenuItem})
        Me.VäriToolStripMenuItem.Name = "VäriToolStripMenuItem"
        Me.VäriToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.VäriToolStripMenuItem.Text = "Väri"
        '
        'PunainenToolStripMenuItem
        '
        Me.PunainenToolStripMenuItem.Name = "PunainenToolStripMenuItem"
        Me.PunainenToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.PunainenToolStripMenuItem.Text = "Punainen"
        '
        'MustaToolStripMenuItem
        '
        Me.MustaToolStripMenuItem.Name = "MustaToolStripMenuItem"
        Me.MustaToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.MustaToolStripMenuItem.Text = "Musta"
        '
        'ValkoinenToolStripMenuItem
        '
        Me.ValkoinenToolStripMenuItem.Name = "ValkoinenToolStripMenuItem"
        Me.ValkoinenToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.ValkoinenToolStripMenuItem.Text = "Valkoinen"
        '
        'SininenToolStripMenuItem
        '
        Me.SininenToolStripMenuItem.Name = "SininenToolStripMenuItem"
        Me.SininenToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.SininenToolStripMenuItem.Text = "Sininen"
        '
        'VihreäToolStripMenuItem
        '
        Me.VihreäToolStripMenuItem.Name = "VihreäToolStripMenuItem"
        Me.VihreäToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.VihreäToolStripMenuItem.Text = "Vihreä"
        '
        'KeltainenToolStripMenuItem
        '
        Me.KeltainenToolStripMenuItem.Name = "KeltainenToolStripMenuItem"
        Me.KeltainenToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.KeltainenToolStripMenuItem.Text = "Keltainen"
        '
        'TilaaToolStripMenuItem
        '
        Me.TilaaToolStripMenuItem.Name = "TilaaToolStripMenuItem"
        Me.TilaaToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.TilaaToolStripMenuItem.Text = "Tilaa"
        '
        'RekisteröiToolStripMenuItem_Register
        '
        Me.RekisteröiToolStripMenuItem_Register.Name = "RekisteröiToolStripMenuItem_Register"
        Me.RekisteröiToolStripMenuItem_Register.Size = New System.Drawing.Size(84, 20)
        Me.RekisteröiToolStripMenuItem_Register.Text = "Rekisteröinti"
        '
        'ApuaToolStripMenuItem
        '
        Me.ApuaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OhjelmastaToolStripMenuItem})
        Me.ApuaToolStripMenuItem.Name = "ApuaToolStripMenuItem"
        Me.ApuaToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.ApuaToolStripMenuItem.Text = "Apua"
        '
        'OhjelmastaToolStripMenuItem
        '
        Me.OhjelmastaToolStripMenuItem.Name = "OhjelmastaToolStripMenuItem"
        Me.OhjelmastaToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.OhjelmastaToolStripMenuItem.Text = "Ohjelmasta"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.TabControl_Header)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1264, 96)
        Me.Panel1.TabIndex = 2
        '
        'TabControl_Header
        '
        Me.TabControl_Header.Controls.Add(Me.TabPage_View)
        Me.TabControl_Header.Controls.Add(Me.TabPage_Redline)
        Me.TabControl_Header.Controls.Add(Me.TabPage_Measure)
        Me.TabControl_Header.Controls.Add(Me.TabPage_Checks)
        Me.TabControl_Header.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl_Header.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_Header.Name = "TabControl_Header"
        Me.TabControl_Header.SelectedIndex = 0
        Me.TabControl_Header.Size = New System.Drawing.Size(1264, 90)
        Me.TabControl_Header.TabIndex = 0
        '
        'TabPage_View
        '
        Me.TabPage_View.Controls.Add(Me.lblPage)
        Me.TabPage_View.Controls.Add(Me.Button2)
        Me.TabPage_View.Controls.Add(Me.Button1)
        Me.TabPage_View.Controls.Add(Me.BTN_search)
        Me.TabPage_View.Controls.Add(Me.TXT_search)
        Me.TabPage_View.Controls.Add(Me.BTN_avaa)
        Me.TabPage_View.Controls.Add(Me.BTN_zoomout)
        Me.TabPage_View.Controls.Add(Me.BTN_zoomin)
        Me.TabPage_View.Controls.Add(Me.BTN_selectarea)
        Me.TabPage_View.Controls.Add(Me.BTN_fit2screen)
        Me.TabPage_View.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_View.Name = "TabPage_View"
        Me.TabPage_View.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_View.Size = New System.Drawing.Size(1256, 64)
        Me.TabPage_View.TabIndex = 0
        Me.TabPage_View.Text = "Katsele"
        Me.TabPage_View.UseVisualStyleBackColor = True
        '
        'lblPage
        '
        Me.lblPage.AutoSize = True
        Me.lblPage.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPage.Location = New System.Drawing.Point(288, 24)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(42, 13)
        Me.lblPage.TabIndex = 9
        Me.lblPage.Text = "lblPage"
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Image = My.Resources.Resources.AllowUp
        Me.Button2.Location = New System.Drawing.Point(336, 17)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(34, 27)
        Me.Button2.TabIndex = 8
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Image = My.Resources.Resources.AllowDown3
        Me.Button1.Location = New System.Drawing.Point(249, 17)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(34, 27)
        Me.Button1.TabIndex = 7
        Me.Button1.UseVisualStyleBackColor = True
        '
        'BTN_search
        '
        Me.BTN_search.Image = My.Resources.Resources.Search
        Me.BTN_search.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_search.Location = New System.Drawing.Point(1138, 18)
        Me.BTN_search.Name = "BTN_search"
        Me.BTN_search.Size = New System.Drawing.Size(110, 27)
        Me.BTN_search.TabIndex = 6
        Me.BTN_search.Text = "Etsi"
        Me.BTN_search.UseVisualStyleBackColor = True
        '
        'TXT_search
        '
        Me.TXT_search.Location = New System.Drawing.Point(990, 23)
        Me.TXT_search.Name = "TXT_search"
        Me.TXT_search.Size = New System.Drawing.Size(142, 20)
        Me.TXT_search.TabIndex = 5
        '
        'BTN_avaa
        '
        Me.BTN_avaa.Image = My.Resources.Resources.Open33
        Me.BTN_avaa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_avaa.Location = New System.Drawing.Point(9, 19)
        Me.BTN_avaa.Name = "BTN_avaa"
        Me.BTN_avaa.Size = New System.Drawing.Size(130, 27)
        Me.BTN_avaa.TabIndex = 4
        Me.BTN_avaa.Text = "Avaa"
        Me.BTN_avaa.UseVisualStyleBackColor = True
        '
        'BTN_zoomout
        '
        Me.BTN_zoomout.Image = My.Resources.Resources.ZoomOut
        Me.BTN_zoomout.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_zoomout.Location = New System.Drawing.Point(824, 17)
        Me.BTN_zoomout.Name = "BTN_zoomout"
        Me.BTN_zoomout.Size = New System.Drawing.Size(130, 27)
        Me.BTN_zoomout.TabIndex = 3
        Me.BTN_zoomout.Text = "Loitonna"
        Me.BTN_zoomout.UseVisualStyleBackColor = True
        '
        'BTN_zoomin
        '
        Me.BTN_zoomin.Image = My.Resources.Resources.ZoomIn
        Me.BTN_zoomin.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_zoomin.Location = New System.Drawing.Point(688, 17)
        Me.BTN_zoomin.Name = "BTN_zoomin"
        Me.BTN_zoomin.Size = New System.Drawing.Size(130, 27)
        Me.BTN_zoomin.TabIndex = 2
        Me.BTN_zoomin.Text = "Lähennä"
        Me.BTN_zoomin.UseVisualStyleBackColor = True
        '
        'BTN_selectarea
        '
        Me.BTN_selectarea.Image = My.Resources.Resources.SelectArea3
        Me.BTN_selectarea.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_selectarea.Location = New System.Drawing.Point(532, 17)
        Me.BTN_selectarea.Name = "BTN_selectarea"
        Me.BTN_selectarea.Size = New System.Drawing.Size(130, 27)
        Me.BTN_selectarea.TabIndex = 1
        Me.BTN_selectarea.Text = "Valitse alue"
        Me.BTN_selectarea.UseVisualStyleBackColor = True
        '
        'BTN_fit2screen
        '
        Me.BTN_fit2screen.Image = My.Resources.Resources.Fit4
        Me.BTN_fit2screen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_fit2screen.Location = New System.Drawing.Point(396, 17)
        Me.BTN_fit2screen.Name = "BTN_fit2screen"
        Me.BTN_fit2screen.Size = New System.Drawing.Size(130, 27)
        Me.BTN_fit2screen.TabIndex = 0
        Me.BTN_fit2screen.Text = "Sovita näytölle"
        Me.BTN_fit2screen.UseVisualStyleBackColor = True
        '
        'TabPage_Redline
        '
        Me.TabPage_Redline.Controls.Add(Me.BTN_select)
        Me.TabPage_Redline.Controls.Add(Me.BTN_cancel)
        Me.TabPage_Redline.Controls.Add(Me.BTN_pilvi)
        Me.TabPage_Redline.Controls.Add(Me.BTN_arrow)
        Me.TabPage_Redline.Controls.Add(Me.BTN_round)
        Me.TabPage_Redline.Controls.Add(Me.BTN_nelio)
        Me.TabPage_Redline.Controls.Add(Me.BTN_text)
        Me.TabPage_Redline.Controls.Add(Me.BTN_draw)
        Me.TabPage_Redline.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Redline.Name = "TabPage_Redline"
        Me.TabPage_Redline.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Redline.Size = New System.Drawing.Size(1256, 64)
        Me.TabPage_Redline.TabIndex = 1
        Me.TabPage_Redline.Text = "Punakynä"
        Me.TabPage_Redline.UseVisualStyleBackColor = True
        '
        'BTN_select
        '
        Me.BTN_select.Image = My.Resources.Resources._Select
        Me.BTN_select.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_select.Location = New System.Drawing.Point(1022, 18)
        Me.BTN_select.Name = "BTN_select"
        Me.BTN_select.Size = New System.Drawing.Size(110, 27)
        Me.BTN_select.TabIndex = 8
        Me.BTN_select.Text = "Valitse"
        Me.BTN_select.UseVisualStyleBackColor = True
        '
        'BTN_cancel
        '
        Me.BTN_cancel.Image = My.Resources.Resources.Cancel
        Me.BTN_cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_cancel.Location = New System.Drawing.Point(1138, 18)
        Me.BTN_cancel.Name = "BTN_cancel"
        Me.BTN_cancel.Size = New System.Drawing.Size(110, 27)
        Me.BTN_cancel.TabIndex = 7
        Me.BTN_cancel.Text = "Peruuta"
        Me.BTN_cancel.UseVisualStyleBackColor = True
        '
        'BTN_pilvi
        '
        Me.BTN_pilvi.Image = My.Resources.Resources.Clould
        Me.BTN_pilvi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_pilvi.Location = New System.Drawing.Point(552, 18)
        Me.BTN_pilvi.Name = "BTN_pilvi"
        Me.BTN_pilvi.Size = New System.Drawing.Size(130, 27)
        Me.BTN_pilvi.TabIndex = 6
        Me.BTN_pilvi.Text = "Pilvi"
        Me.BTN_pilvi.UseVisualStyleBackColor = True
        '
        'BTN_arrow
        '
        Me.BTN_arrow.Image = My.Resources.Resources.Arrow
        Me.BTN_arrow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_arrow.Location = New System.Drawing.Point(144, 18)
        Me.BTN_arrow.Name = "BTN_arrow"
        Me.BTN_arrow.Size = New System.Drawing.Size(130, 27)
        Me.BTN_arrow.TabIndex = 5
        Me.BTN_arrow.Text = "Nuoli"
        Me.BTN_arrow.UseVisualStyleBackColor = True
        '
        'BTN_round
        '
        Me.BTN_round.Image = My.Resources.Resources.Round
        Me.BTN_round.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_round.Location = New System.Drawing.Point(280, 18)
        Me.BTN_round.Name = "BTN_round"
        Me.BTN_round.Size = New System.Drawing.Size(130, 27)
        Me.BTN_round.TabIndex = 4
        Me.BTN_round.Text = "Ympyrä"
        Me.BTN_round.UseVisualStyleBackColor = True
        '
        'BTN_nelio
        '
        Me.BTN_nelio.Image = My.Resources.Resources.Nelio
        Me.BTN_nelio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_nelio.Location = New System.Drawing.Point(416, 18)
        Me.BTN_nelio.Name = "BTN_nelio"
        Me.BTN_nelio.Size = New System.Drawing.Size(130, 27)
        Me.BTN_nelio.TabIndex = 3
        Me.BTN_nelio.Text = "Neliö"
        Me.BTN_nelio.UseVisualStyleBackColor = True
        '
        'BTN_text
        '
        Me.BTN_text.Image = My.Resources.Resources.Text1
        Me.BTN_text.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_text.Location = New System.Drawing.Point(688, 18)
        Me.BTN_text.Name = "BTN_text"
        Me.BTN_text.Size = New System.Drawing.Size(130, 27)
        Me.BTN_text.TabIndex = 2
        Me.BTN_text.Text = "Kirjoita"
        Me.BTN_text.UseVisualStyleBackColor = True
        '
        'BTN_draw
        '
        Me.BTN_draw.Image = My.Resources.Resources.Pen
        Me.BTN_draw.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_draw.Location = New System.Drawing.Point(8, 18)
        Me.BTN_draw.Name = "BTN_draw"
        Me.BTN_draw.Size = New System.Drawing.Size(130, 27)
        Me.BTN_draw.TabIndex = 1
        Me.BTN_draw.Text = "Piirrä"
        Me.BTN_draw.UseVisualStyleBackColor = True
        '
        'TabPage_Measure
        '
        Me.TabPage_Measure.Controls.Add(Me.BTN_kalibroi)
        Me.TabPage_Measure.Controls.Add(Me.BTN_pintaala)
        Me.TabPage_Measure.Controls.Add(Me.BTN_etaisyys)
        Me.TabPage_Measure.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Measure.Name = "TabPage_Measure"
        Me.TabPage_Measure.Size = New System.Drawing.Size(1256, 64)
        Me.TabPage_Measure.TabIndex = 2
        Me.TabPage_Measure.Text = "Mittaa"
        Me.TabPage_Measure.UseVisualStyleBackColor = True
        '
        'BTN_kalibroi
        '
        Me.BTN_kalibroi.Image = My.Resources.Resources._Select
        Me.BTN_kalibroi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_kalibroi.Location = New System.Drawing.Point(363, 21)
        Me.BTN_kalibroi.Name = "BTN_kalibroi"
        Me.BTN_kalibroi.Size = New System.Drawing.Size(130, 27)
        Me.BTN_kalibroi.TabIndex = 4
        Me.BTN_kalibroi.Text = "Kalibroi"
        Me.BTN_kalibroi.UseVisualStyleBackColor = True
        '
        'BTN_pintaala
        '
        Me.BTN_pintaala.Image = My.Resources.Resources.Pintaala
        Me.BTN_pintaala.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_pintaala.Location = New System.Drawing.Point(145, 21)
        Me.BTN_pintaala.Name = "BTN_pintaala"
        Me.BTN_pintaala.Size = New System.Drawing.Size(130, 27)
        Me.BTN_pintaala.TabIndex = 3
        Me.BTN_pintaala.Text = "Pinta-ala"
        Me.BTN_pintaala.UseVisualStyleBackColor = True
        '
        'BTN_etaisyys
        '
        Me.BTN_etaisyys.Image = My.Resources.Resources.Dist4
        Me.BTN_etaisyys.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_etaisyys.Location = New System.Drawing.Point(9, 21)
        Me.BTN_etaisyys.Name = "BTN_etaisyys"
        Me.BTN_etaisyys.Size = New System.Drawing.Size(130, 27)
        Me.BTN_etaisyys.TabIndex = 2
        Me.BTN_etaisyys.Text = "Etäisyys"
        Me.BTN_etaisyys.UseVisualStyleBackColor = True
        '
        'TabPage_Checks
        '
        Me.TabPage_Checks.Controls.Add(Me.Button3)
        Me.TabPage_Checks.Controls.Add(Me.Button4)
        Me.TabPage_Checks.Controls.Add(Me.Button_Reject)
        Me.TabPage_Checks.Controls.Add(Me.Button_Accept)
        Me.TabPage_Checks.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Checks.Name = "TabPage_Checks"
        Me.TabPage_Checks.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Checks.Size = New System.Drawing.Size(1256, 64)
        Me.TabPage_Checks.TabIndex = 3
        Me.TabPage_Checks.Text = "Tarkastukset"
        Me.TabPage_Checks.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources._Select
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(1024, 19)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(110, 27)
        Me.Button3.TabIndex = 10
        Me.Button3.Text = "Valitse"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources.Cancel
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.Location = New System.Drawing.Point(1140, 19)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(110, 27)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "Peruuta"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button_Reject
        '
        Me.Button_Reject.Image = My.Resources.Resources.Failed2
        Me.Button_Reject.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Reject.Location = New System.Drawing.Point(152, 19)
        Me.Button_Reject.Name = "Button_Reject"
        Me.Button_Reject.Size = New System.Drawing.Size(130, 27)
        Me.Button_Reject.TabIndex = 3
        Me.Button_Reject.Text = "Hylkää"
        Me.Button_Reject.UseVisualStyleBackColor = True
        '
        'Button_Accept
        '
        Me.Button_Accept.Image = My.Resources.Resources.Ok2
        Me.Button_Accept.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Accept.Location = New System.Drawing.Point(16, 19)
        Me.Button_Accept.Name = "Button_Accept"
        Me.Button_Accept.Size = New System.Drawing.Size(130, 27)
        Me.Button_Accept.TabIndex = 2
        Me.Button_Accept.Text = "Hyväksy"
        Me.Button_Accept.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 120)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox_Compare)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox_Information)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.AxScviewer1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1264, 619)
        Me.SplitContainer1.SplitterDistance = 242
        Me.SplitContainer1.SplitterWidth = 10
        Me.SplitContainer1.TabIndex = 3
        '
        'GroupBox_Compare
        '
        Me.GroupBox_Compare.Controls.Add(Me.BTN_markchanges)
        Me.GroupBox_Compare.Controls.Add(Me.BTN_compare_find_changes)
        Me.GroupBox_Compare.Controls.Add(Me.BTN_closecompare)
        Me.GroupBox_Compare.Controls.Add(Me.BTN_AddCompare)
        Me.GroupBox_Compare.Location = New System.Drawing.Point(12, 136)
        Me.GroupBox_Compare.Name = "GroupBox_Compare"
        Me.GroupBox_Compare.Size = New System.Drawing.Size(222, 171)
        Me.GroupBox_Compare.TabIndex = 1
        Me.GroupBox_Compare.TabStop = False
        Me.GroupBox_Compare.Text = "Vertaa"
        '
        'BTN_markchanges
        '
        Me.BTN_markchanges.Enabled = False
        Me.BTN_markchanges.Image = My.Resources.Resources.Round
        Me.BTN_markchanges.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_markchanges.Location = New System.Drawing.Point(21, 133)
        Me.BTN_markchanges.Name = "BTN_markchanges"
        Me.BTN_markchanges.Size = New System.Drawing.Size(174, 27)
        Me.BTN_markchanges.TabIndex = 9
        Me.BTN_markchanges.Text = "Merkitse muutokset"
        Me.BTN_markchanges.UseVisualStyleBackColor = True
        Me.BTN_markchanges.Visible = False
        '
        'BTN_compare_find_changes
        '
        Me.BTN_compare_find_changes.Enabled = False
        Me.BTN_compare_find_changes.Image = My.Resources.Resources.Search
        Me.BTN_compare_find_changes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_compare_find_changes.Location = New System.Drawing.Point(21, 100)
        Me.BTN_compare_find_changes.Name = "BTN_compare_find_changes"
        Me.BTN_compare_find_changes.Size = New System.Drawing.Size(174, 27)
        Me.BTN_compare_find_changes.TabIndex = 8
        Me.BTN_compare_find_changes.Text = "Etsi muutokset"
        Me.BTN_compare_find_changes.UseVisualStyleBackColor = True
        Me.BTN_compare_find_changes.Visible = False
        '
        'BTN_closecompare
        '
        Me.BTN_closecompare.Enabled = False
        Me.BTN_closecompare.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_closecompare.Location = New System.Drawing.Point(21, 67)
        Me.BTN_closecompare.Name = "BTN_closecompare"
        Me.BTN_closecompare.Size = New System.Drawing.Size(174, 27)
        Me.BTN_closecompare.TabIndex = 7
        Me.BTN_closecompare.Text = "Lopeta vertailu"
        Me.BTN_closecompare.UseVisualStyleBackColor = True
        '
        'BTN_AddCompare
        '
        Me.BTN_AddCompare.Enabled = False
        Me.BTN_AddCompare.Image = My.Resources.Resources.Compare4
        Me.BTN_AddCompare.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BTN_AddCompare.Location = New System.Drawing.Point(21, 34)
        Me.BTN_AddCompare.Name = "BTN_AddCompare"
        Me.BTN_AddCompare.Size = New System.Drawing.Size(174, 27)
        Me.BTN_AddCompare.TabIndex = 6
        Me.BTN_AddCompare.Text = "Vertaa dokumenttia"
        Me.BTN_AddCompare.UseVisualStyleBackColor = True
        '
        'GroupBox_Information
        '
        Me.GroupBox_Information.Controls.Add(Me.lblResolution)
        Me.GroupBox_Information.Controls.Add(Me.lblPens)
        Me.GroupBox_Information.Controls.Add(Me.lblPagesize)
        Me.GroupBox_Information.Controls.Add(Me.lblPageCount)
        Me.GroupBox_Information.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox_Information.Name = "GroupBox_Information"
        Me.GroupBox_Information.Size = New System.Drawing.Size(222, 124)
        Me.GroupBox_Information.TabIndex = 0
        Me.GroupBox_Information.TabStop = False
        Me.GroupBox_Information.Text = "Tiedot"
        '
        'lblResolution
        '
        Me.lblResolution.AutoSize = True
        Me.lblResolution.Location = New System.Drawing.Point(5, 97)
        Me.lblResolution.Name = "lblResolution"
        Me.lblResolution.Size = New System.Drawing.Size(60, 13)
        Me.lblResolution.TabIndex = 3
        Me.lblResolution.Text = "Resoluutio:"
        '
        'lblPens
        '
        Me.lblPens.AutoSize = True
        Me.lblPens.Location = New System.Drawing.Point(6, 74)
        Me.lblPens.Name = "lblPens"
        Me.lblPens.Size = New System.Drawing.Size(45, 13)
        Me.lblPens.TabIndex = 2
        Me.lblPens.Text = "Kyniä: 0"
        '
        'lblPagesize
        '
        Me.lblPagesize.AutoSize = True
        Me.lblPagesize.Location = New System.Drawing.Point(6, 52)
        Me.lblPagesize.Name = "lblPagesize"
        Me.lblPagesize.Size = New System.Drawing.Size(80, 13)
        Me.lblPagesize.TabIndex = 1
        Me.lblPagesize.Text = "Koko: 0 x 0 mm"
        '
        'lblPageCount
        '
        Me.lblPageCount.AutoSize = True
        Me.lblPageCount.Location = New System.Drawing.Point(6, 30)
        Me.lblPageCount.Name = "lblPageCount"
        Me.lblPageCount.Size = New System.Drawing.Size(48, 13)
        Me.lblPageCount.TabIndex = 0
        Me.lblPageCount.Text = "Sivuja: 0"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'AxScviewer1
        '
        Me.AxScviewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxScviewer1.Enabled = True
        Me.AxScviewer1.Location = New System.Drawing.Point(0, 0)
        Me.AxScviewer1.Name = "AxScviewer1"
        Me.AxScviewer1.OcxState = CType(resources.GetObject("AxScviewer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxScviewer1.Size = New System.Drawing.Size(1012, 619)
        Me.AxScviewer1.TabIndex = 0
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 761)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Menu_File)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.Menu_File
        Me.Name = "Form1"
        Me.Text = "Netti Viewer 2022"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Menu_File.ResumeLayout(False)
        Me.Menu_File.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl_Header.ResumeLayout(False)
        Me.TabPage_View.ResumeLayout(False)
        Me.TabPage_View.PerformLayout()
        Me.TabPage_Redline.ResumeLayout(False)
        Me.TabPage_Measure.ResumeLayout(False)
        Me.TabPage_Checks.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox_Compare.ResumeLayout(False)
        Me.GroupBox_Information.ResumeLayout(False)
        Me.GroupBox_Information.PerformLayout()
        CType(Me.AxScviewer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents Menu_File As MenuStrip
    Friend WithEvents mnu_File As ToolStripMenuItem
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TabControl_Header As TabControl
    Friend WithEvents TabPage_View As TabPage
    Friend WithEvents TabPage_Redline As TabPage
    Friend WithEvents TabPage_Measure As TabPage
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents GroupBox_Compare As GroupBox
    Friend WithEvents GroupBox_Information As GroupBox
    Friend WithEvents TulostaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TallennaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LopetaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BTN_fit2screen As Button
    Friend WithEvents BTN_selectarea As Button
    Friend WithEvents BTN_zoomin As Button
    Friend WithEvents BTN_zoomout As Button
    Friend WithEvents BTN_draw As Button
    Friend WithEvents BTN_text As Button
    Friend WithEvents BTN_nelio As Button
    Friend WithEvents BTN_round As Button
    Friend WithEvents BTN_arrow As Button
    Friend WithEvents BTN_pilvi As Button
    Friend WithEvents lblPens As Label
    Friend WithEvents lblPagesize As Label
    Friend WithEvents lblPageCount As Label
    Friend WithEvents BTN_AddCompare As Button
    Friend WithEvents BTN_closecompare As Button
    Friend WithEvents BTN_compare_find_changes As Button
    Friend WithEvents lblResolution As Label
    Friend WithEvents BTN_cancel As Button
    Friend WithEvents BTN_select As Button
    Friend WithEvents BTN_etaisyys As Button
    Friend WithEvents BTN_kalibroi As Button
    Friend WithEvents BTN_pintaala As Button
    Friend WithEvents AvaaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BTN_avaa As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ToolStripStatusLabel_Filename As ToolStripStatusLabel
    Friend WithEvents RekisteröiToolStripMenuItem_Register As ToolStripMenuItem
    Friend WithEvents AsetuksetToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PunakynäToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LeveysToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OhutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NormaaliToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PaksuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VäriToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MustaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ValkoinenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PunainenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SininenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VihreäToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KeltainenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ApuaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel_Measurement As ToolStripStatusLabel
    Friend WithEvents BTN_markchanges As Button
    Friend WithEvents BTN_search As Button
    Friend WithEvents TXT_search As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents lblPage As Label
    Friend WithEvents ToolStripStatusLabel_cordinates As ToolStripStatusLabel
    Friend WithEvents ExportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VertailuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents PunakynäToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents AxScviewer1 As AxSCVIEWERLib.AxScviewer
    Friend WithEvents OhjelmastaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TilaaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KatseleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KäännäToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AstettaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AstettaToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents AstettaToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents TabPage_Checks As TabPage
    Friend WithEvents Button_Reject As Button
    Friend WithEvents Button_Accept As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
End Class
