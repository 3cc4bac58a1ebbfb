<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim WebPreferences1 As Awesomium.Core.WebPreferences = New Awesomium.Core.WebPreferences(True)
        Me.mainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.mainPanel = New System.Windows.Forms.Panel()
        Me.splash = New System.Windows.Forms.PictureBox()
        Me.flash = New System.Windows.Forms.PictureBox()
        Me.browser = New Awesomium.Windows.Forms.WebControl(Me.components)
        Me.topPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnMin = New System.Windows.Forms.Button()
        Me.titlePanel = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.appIcon = New System.Windows.Forms.PictureBox()
        Me.btnHome = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.WebSessionProvider1 = New Awesomium.Windows.Forms.WebSessionProvider(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.mainLayout.SuspendLayout()
        Me.mainPanel.SuspendLayout()
        CType(Me.splash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flash, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.topPanel.SuspendLayout()
        Me.titlePanel.SuspendLayout()
        CType(Me.appIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnHome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mainLayout
        '
        Me.mainLayout.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.mainLayout.ColumnCount = 1
        Me.mainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.mainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.mainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.mainLayout.Controls.Add(Me.mainPanel, 0, 2)
        Me.mainLayout.Controls.Add(Me.topPanel, 0, 0)
        Me.mainLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mainLayout.Location = New System.Drawing.Point(0, 0)
        Me.mainLayout.Name = "mainLayout"
        Me.mainLayout.RowCount = 3
        Me.mainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.mainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.mainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.mainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.mainLayout.Size = New System.Drawing.Size(782, 553)
        Me.mainLayout.TabIndex = 0
        '
        'mainPanel
        '
        Me.mainPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.mainPanel.Controls.Add(Me.splash)
        Me.mainPanel.Controls.Add(Me.flash)
        Me.mainPanel.Controls.Add(Me.browser)
        Me.mainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mainPanel.Location = New System.Drawing.Point(0, 32)
        Me.mainPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.mainPanel.Name = "mainPanel"
        Me.mainPanel.Size = New System.Drawing.Size(782, 521)
        Me.mainPanel.TabIndex = 0
        '
        'splash
        '
        Me.splash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splash.Image = Global.Braleria.JbReader.My.Resources.Resources.splash
        Me.splash.Location = New System.Drawing.Point(0, 0)
        Me.splash.Name = "splash"
        Me.splash.Size = New System.Drawing.Size(782, 441)
        Me.splash.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.splash.TabIndex = 4
        Me.splash.TabStop = False
        '
        'flash
        '
        Me.flash.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.flash.Image = Global.Braleria.JbReader.My.Resources.Resources.flash
        Me.flash.Location = New System.Drawing.Point(0, 441)
        Me.flash.Name = "flash"
        Me.flash.Size = New System.Drawing.Size(782, 80)
        Me.flash.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.flash.TabIndex = 3
        Me.flash.TabStop = False
        '
        'browser
        '
        Me.browser.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.browser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.browser.Location = New System.Drawing.Point(0, 0)
        Me.browser.Size = New System.Drawing.Size(782, 521)
        Me.browser.Source = New System.Uri("about:blank", System.UriKind.Absolute)
        Me.browser.TabIndex = 0
        Me.browser.ViewType = Awesomium.Core.WebViewType.Offscreen
        '
        'topPanel
        '
        Me.topPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.topPanel.ColumnCount = 8
        Me.topPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.topPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.topPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.topPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.topPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.topPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.topPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.topPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.topPanel.Controls.Add(Me.btnClose, 7, 0)
        Me.topPanel.Controls.Add(Me.btnMin, 6, 0)
        Me.topPanel.Controls.Add(Me.titlePanel, 2, 0)
        Me.topPanel.Controls.Add(Me.appIcon, 1, 1)
        Me.topPanel.Controls.Add(Me.btnHome, 5, 0)
        Me.topPanel.Controls.Add(Me.Label1, 3, 1)
        Me.topPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.topPanel.Font = New System.Drawing.Font("Marlett", 8.0!)
        Me.topPanel.Location = New System.Drawing.Point(0, 0)
        Me.topPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.topPanel.Name = "topPanel"
        Me.topPanel.RowCount = 4
        Me.mainLayout.SetRowSpan(Me.topPanel, 2)
        Me.topPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.topPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.topPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.topPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.topPanel.Size = New System.Drawing.Size(782, 32)
        Me.topPanel.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnClose.Location = New System.Drawing.Point(732, 0)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(0)
        Me.btnClose.Name = "btnClose"
        Me.topPanel.SetRowSpan(Me.btnClose, 2)
        Me.btnClose.Size = New System.Drawing.Size(50, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "r"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnMin
        '
        Me.btnMin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMin.FlatAppearance.BorderSize = 0
        Me.btnMin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMin.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.btnMin.Location = New System.Drawing.Point(702, 0)
        Me.btnMin.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMin.Name = "btnMin"
        Me.topPanel.SetRowSpan(Me.btnMin, 2)
        Me.btnMin.Size = New System.Drawing.Size(30, 23)
        Me.btnMin.TabIndex = 1
        Me.btnMin.Text = "0"
        Me.btnMin.UseVisualStyleBackColor = False
        '
        'titlePanel
        '
        Me.titlePanel.ColumnCount = 1
        Me.titlePanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.titlePanel.Controls.Add(Me.lblTitle, 0, 1)
        Me.titlePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.titlePanel.Location = New System.Drawing.Point(24, 0)
        Me.titlePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.titlePanel.Name = "titlePanel"
        Me.titlePanel.RowCount = 2
        Me.topPanel.SetRowSpan(Me.titlePanel, 3)
        Me.titlePanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.titlePanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.titlePanel.Size = New System.Drawing.Size(568, 30)
        Me.titlePanel.TabIndex = 4
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 7.8!)
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblTitle.Location = New System.Drawing.Point(3, 5)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lblTitle.Size = New System.Drawing.Size(562, 25)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "壹剧本"
        '
        'appIcon
        '
        Me.appIcon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.appIcon.Image = CType(resources.GetObject("appIcon.Image"), System.Drawing.Image)
        Me.appIcon.Location = New System.Drawing.Point(8, 7)
        Me.appIcon.Margin = New System.Windows.Forms.Padding(0)
        Me.appIcon.Name = "appIcon"
        Me.appIcon.Size = New System.Drawing.Size(16, 16)
        Me.appIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.appIcon.TabIndex = 5
        Me.appIcon.TabStop = False
        '
        'btnHome
        '
        Me.btnHome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnHome.Image = Global.Braleria.JbReader.My.Resources.Resources.refresh
        Me.btnHome.Location = New System.Drawing.Point(676, 6)
        Me.btnHome.Margin = New System.Windows.Forms.Padding(4, 6, 2, 4)
        Me.btnHome.Name = "btnHome"
        Me.topPanel.SetRowSpan(Me.btnHome, 2)
        Me.btnHome.Size = New System.Drawing.Size(24, 13)
        Me.btnHome.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btnHome.TabIndex = 11
        Me.btnHome.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label1.Location = New System.Drawing.Point(595, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 12
        '
        'WebSessionProvider1
        '
        Me.WebSessionProvider1.DataPath = ".\Data"
        WebPreferences1.FileAccessFromFileURL = True
        WebPreferences1.UniversalAccessFromFileURL = True
        Me.WebSessionProvider1.Preferences = WebPreferences1
        Me.WebSessionProvider1.Views.Add(Me.browser)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "剧本文件|*.braleria"
        Me.OpenFileDialog1.Title = "打开剧本文件"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 60000
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 3000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(782, 553)
        Me.Controls.Add(Me.mainLayout)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(320, 480)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "剧本汇"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mainLayout.ResumeLayout(False)
        Me.mainPanel.ResumeLayout(False)
        CType(Me.splash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flash, System.ComponentModel.ISupportInitialize).EndInit()
        Me.topPanel.ResumeLayout(False)
        Me.topPanel.PerformLayout()
        Me.titlePanel.ResumeLayout(False)
        Me.titlePanel.PerformLayout()
        CType(Me.appIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnHome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mainLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mainPanel As System.Windows.Forms.Panel
    Friend WithEvents WebSessionProvider1 As Awesomium.Windows.Forms.WebSessionProvider
    Private WithEvents browser As Awesomium.Windows.Forms.WebControl
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents topPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnMin As System.Windows.Forms.Button
    Friend WithEvents titlePanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents appIcon As System.Windows.Forms.PictureBox
    Friend WithEvents btnHome As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents flash As System.Windows.Forms.PictureBox
    Friend WithEvents splash As System.Windows.Forms.PictureBox

End Class
