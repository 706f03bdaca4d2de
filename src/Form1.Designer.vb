Imports System.Drawing.Icon
Imports System.Threading.Thread
Imports System.ComponentModel
Imports System.Threading
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.btnStart = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblLoadingIcons = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.chkNoDuplicates = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblStatusMain = New System.Windows.Forms.Label()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblProgress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblPercent = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblFolder = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSelectSearch = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSelectOutput = New System.Windows.Forms.Button()
        Me.txtOutput = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EvteVioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComputersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoneyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarketingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HealthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntertainmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SportsAndRecreationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SocietyAndCultureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BusinessToBusinessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Copyright2007EvteVioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnStart
        '
        Me.btnStart.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnStart.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStart.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnStart.Location = New System.Drawing.Point(327, 88)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(140, 38)
        Me.btnStart.TabIndex = 1
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'lblLoadingIcons
        '
        Me.lblLoadingIcons.Location = New System.Drawing.Point(3, 440)
        Me.lblLoadingIcons.Name = "lblLoadingIcons"
        Me.lblLoadingIcons.Size = New System.Drawing.Size(161, 18)
        Me.lblLoadingIcons.TabIndex = 3
        Me.lblLoadingIcons.Text = "Scanning for duplicates..."
        Me.lblLoadingIcons.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblLoadingIcons.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.AliceBlue
        Me.Label2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(490, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 25)
        Me.Label2.TabIndex = 5
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFile
        '
        Me.lblFile.BackColor = System.Drawing.Color.AliceBlue
        Me.lblFile.Font = New System.Drawing.Font("Calibri", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblFile.Location = New System.Drawing.Point(174, 11)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(455, 30)
        Me.lblFile.TabIndex = 7
        Me.lblFile.Text = "SomeFile.dll"
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'chkNoDuplicates
        '
        Me.chkNoDuplicates.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkNoDuplicates.Location = New System.Drawing.Point(14, 413)
        Me.chkNoDuplicates.Name = "chkNoDuplicates"
        Me.chkNoDuplicates.Size = New System.Drawing.Size(141, 24)
        Me.chkNoDuplicates.TabIndex = 4
        Me.chkNoDuplicates.Text = "Check for duplicates"
        Me.chkNoDuplicates.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(499, 57)
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.PowderBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblStatusMain)
        Me.Panel1.Controls.Add(Me.lblTime)
        Me.Panel1.Location = New System.Drawing.Point(-31, 81)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(765, 46)
        Me.Panel1.TabIndex = 14
        '
        'lblStatusMain
        '
        Me.lblStatusMain.Font = New System.Drawing.Font("Calibri", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusMain.Location = New System.Drawing.Point(34, 6)
        Me.lblStatusMain.Name = "lblStatusMain"
        Me.lblStatusMain.Size = New System.Drawing.Size(272, 35)
        Me.lblStatusMain.TabIndex = 14
        Me.lblStatusMain.Text = "Ready"
        '
        'lblTime
        '
        Me.lblTime.Font = New System.Drawing.Font("Calibri", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.Location = New System.Drawing.Point(403, 6)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(114, 35)
        Me.lblTime.TabIndex = 13
        Me.lblTime.Text = "00:00:00"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblProgress, Me.lblPercent, Me.lblFolder})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 417)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(499, 22)
        Me.StatusStrip1.TabIndex = 15
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblProgress
        '
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(0, 17)
        '
        'lblPercent
        '
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(24, 17)
        Me.lblPercent.Text = "0%"
        '
        'lblFolder
        '
        Me.lblFolder.Name = "lblFolder"
        Me.lblFolder.Size = New System.Drawing.Size(0, 17)
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(179, 43)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(473, 39)
        Me.ProgressBar1.TabIndex = 16
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSelectSearch)
        Me.GroupBox1.Controls.Add(Me.txtSearch)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 136)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(473, 55)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Search Folder"
        '
        'btnSelectSearch
        '
        Me.btnSelectSearch.Location = New System.Drawing.Point(419, 19)
        Me.btnSelectSearch.Name = "btnSelectSearch"
        Me.btnSelectSearch.Size = New System.Drawing.Size(37, 27)
        Me.btnSelectSearch.TabIndex = 1
        Me.btnSelectSearch.Text = "..."
        Me.btnSelectSearch.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.ForeColor = System.Drawing.Color.SaddleBrown
        Me.txtSearch.Location = New System.Drawing.Point(17, 19)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.ReadOnly = True
        Me.txtSearch.Size = New System.Drawing.Size(396, 27)
        Me.txtSearch.TabIndex = 0
        Me.txtSearch.Text = "C:\Windows\"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSelectOutput)
        Me.GroupBox2.Controls.Add(Me.txtOutput)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 197)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(473, 57)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Output Folder"
        '
        'btnSelectOutput
        '
        Me.btnSelectOutput.Location = New System.Drawing.Point(419, 19)
        Me.btnSelectOutput.Name = "btnSelectOutput"
        Me.btnSelectOutput.Size = New System.Drawing.Size(37, 27)
        Me.btnSelectOutput.TabIndex = 19
        Me.btnSelectOutput.Text = "..."
        Me.btnSelectOutput.UseVisualStyleBackColor = True
        '
        'txtOutput
        '
        Me.txtOutput.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtOutput.ForeColor = System.Drawing.Color.Green
        Me.txtOutput.Location = New System.Drawing.Point(17, 19)
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.ReadOnly = True
        Me.txtOutput.Size = New System.Drawing.Size(396, 27)
        Me.txtOutput.TabIndex = 1
        Me.txtOutput.Text = "C:\IconExportBin\"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.btnStart)
        Me.Panel2.Controls.Add(Me.lblFile)
        Me.Panel2.Controls.Add(Me.ProgressBar1)
        Me.Panel2.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel2.Location = New System.Drawing.Point(-170, 277)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(720, 174)
        Me.Panel2.TabIndex = 19
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EvteVioToolStripMenuItem, Me.Copyright2007EvteVioToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 57)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(499, 24)
        Me.MenuStrip1.TabIndex = 20
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EvteVioToolStripMenuItem
        '
        Me.EvteVioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComputersToolStripMenuItem, Me.MoneyToolStripMenuItem, Me.MarketingToolStripMenuItem, Me.HomeToolStripMenuItem, Me.HealthToolStripMenuItem, Me.EntertainmentToolStripMenuItem, Me.SportsAndRecreationToolStripMenuItem, Me.SocietyAndCultureToolStripMenuItem, Me.BusinessToBusinessToolStripMenuItem})
        Me.EvteVioToolStripMenuItem.Name = "EvteVioToolStripMenuItem"
        Me.EvteVioToolStripMenuItem.Size = New System.Drawing.Size(77, 20)
        Me.EvteVioToolStripMenuItem.Text = "EvteVio"
        '
        'ComputersToolStripMenuItem
        '
        Me.ComputersToolStripMenuItem.Name = "ComputersToolStripMenuItem"
        Me.ComputersToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ComputersToolStripMenuItem.Text = "Computers"
        '
        'MoneyToolStripMenuItem
        '
        Me.MoneyToolStripMenuItem.Name = "MoneyToolStripMenuItem"
        Me.MoneyToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.MoneyToolStripMenuItem.Text = "Money"
        '
        'MarketingToolStripMenuItem
        '
        Me.MarketingToolStripMenuItem.Name = "MarketingToolStripMenuItem"
        Me.MarketingToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.MarketingToolStripMenuItem.Text = "Marketing"
        '
        'HomeToolStripMenuItem
        '
        Me.HomeToolStripMenuItem.Name = "HomeToolStripMenuItem"
        Me.HomeToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.HomeToolStripMenuItem.Text = "Home"
        '
        'HealthToolStripMenuItem
        '
        Me.HealthToolStripMenuItem.Name = "HealthToolStripMenuItem"
        Me.HealthToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.HealthToolStripMenuItem.Text = "Health"
        '
        'EntertainmentToolStripMenuItem
        '
        Me.EntertainmentToolStripMenuItem.Name = "EntertainmentToolStripMenuItem"
        Me.EntertainmentToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.EntertainmentToolStripMenuItem.Text = "Entertainment"
        '
        'SportsAndRecreationToolStripMenuItem
        '
        Me.SportsAndRecreationToolStripMenuItem.Name = "SportsAndRecreationToolStripMenuItem"
        Me.SportsAndRecreationToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.SportsAndRecreationToolStripMenuItem.Text = "Sports and Recreation"
        '
        'SocietyAndCultureToolStripMenuItem
        '
        Me.SocietyAndCultureToolStripMenuItem.Name = "SocietyAndCultureToolStripMenuItem"
        Me.SocietyAndCultureToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.SocietyAndCultureToolStripMenuItem.Text = "Society and Culture"
        '
        'BusinessToBusinessToolStripMenuItem
        '
        Me.BusinessToBusinessToolStripMenuItem.Name = "BusinessToBusinessToolStripMenuItem"
        Me.BusinessToBusinessToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.BusinessToBusinessToolStripMenuItem.Text = "Business to Business"
        '
        'Copyright2007EvteVioToolStripMenuItem
        '
        Me.Copyright2007EvteVioToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Copyright2007EvteVioToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copyright2007EvteVioToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Copyright2007EvteVioToolStripMenuItem.Name = "Copyright2007EvteVioToolStripMenuItem"
        Me.Copyright2007EvteVioToolStripMenuItem.Size = New System.Drawing.Size(206, 20)
        Me.Copyright2007EvteVioToolStripMenuItem.Text = "Copyright 2007 EvteVio.com"
        Me.Copyright2007EvteVioToolStripMenuItem.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Beige
        Me.ClientSize = New System.Drawing.Size(499, 439)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.chkNoDuplicates)
        Me.Controls.Add(Me.lblLoadingIcons)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(507, 473)
        Me.MinimumSize = New System.Drawing.Size(507, 473)
        Me.Name = "Form1"
        Me.Text = "ZenExtractor"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblLoadingIcons As System.Windows.Forms.Label
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents chkNoDuplicates As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents lblStatusMain As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblProgress As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblPercent As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblFolder As System.Windows.Forms.ToolStripStatusLabel

    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectSearch As System.Windows.Forms.Button
    Friend WithEvents btnSelectOutput As System.Windows.Forms.Button
    Friend WithEvents txtOutput As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EvteVioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComputersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoneyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarketingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HealthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EntertainmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SportsAndRecreationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SocietyAndCultureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BusinessToBusinessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Copyright2007EvteVioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
