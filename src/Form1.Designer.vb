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
        Dim WebPreferences1 As Awesomium.Core.WebPreferences = New Awesomium.Core.WebPreferences(True)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.mainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.sizeDownRight = New System.Windows.Forms.Panel()
        Me.sizeLeft1 = New System.Windows.Forms.Panel()
        Me.sizeUpRight = New System.Windows.Forms.Panel()
        Me.sizeRight1 = New System.Windows.Forms.Panel()
        Me.sizeRight2 = New System.Windows.Forms.Panel()
        Me.sizeDown = New System.Windows.Forms.Panel()
        Me.sizeDownLeft = New System.Windows.Forms.Panel()
        Me.sizeLeft2 = New System.Windows.Forms.Panel()
        Me.sizeUpLeft = New System.Windows.Forms.Panel()
        Me.mainPanel = New System.Windows.Forms.Panel()
        Me.browser = New Awesomium.Windows.Forms.WebControl(Me.components)
        Me.topPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.sizeUp1 = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnMax = New System.Windows.Forms.Button()
        Me.btnMin = New System.Windows.Forms.Button()
        Me.titlePanel = New System.Windows.Forms.TableLayoutPanel()
        Me.sizeUp2 = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.appIcon = New System.Windows.Forms.PictureBox()
        Me.btnHome = New System.Windows.Forms.PictureBox()
        Me.WebSessionProvider1 = New Awesomium.Windows.Forms.WebSessionProvider(Me.components)
        Me.mainLayout.SuspendLayout()
        Me.mainPanel.SuspendLayout()
        Me.topPanel.SuspendLayout()
        Me.titlePanel.SuspendLayout()
        CType(Me.appIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnHome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mainLayout
        '
        Me.mainLayout.BackColor = System.Drawing.Color.SteelBlue
        Me.mainLayout.ColumnCount = 3
        Me.mainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.mainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.mainLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.mainLayout.Controls.Add(Me.sizeDownRight, 2, 3)
        Me.mainLayout.Controls.Add(Me.sizeLeft1, 0, 1)
        Me.mainLayout.Controls.Add(Me.sizeUpRight, 2, 0)
        Me.mainLayout.Controls.Add(Me.sizeRight1, 2, 1)
        Me.mainLayout.Controls.Add(Me.sizeRight2, 2, 2)
        Me.mainLayout.Controls.Add(Me.sizeDown, 1, 3)
        Me.mainLayout.Controls.Add(Me.sizeDownLeft, 0, 3)
        Me.mainLayout.Controls.Add(Me.sizeLeft2, 0, 2)
        Me.mainLayout.Controls.Add(Me.sizeUpLeft, 0, 0)
        Me.mainLayout.Controls.Add(Me.mainPanel, 1, 2)
        Me.mainLayout.Controls.Add(Me.topPanel, 1, 0)
        Me.mainLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mainLayout.Location = New System.Drawing.Point(0, 0)
        Me.mainLayout.Name = "mainLayout"
        Me.mainLayout.RowCount = 4
        Me.mainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.mainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.mainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.mainLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.mainLayout.Size = New System.Drawing.Size(1040, 808)
        Me.mainLayout.TabIndex = 0
        '
        'sizeDownRight
        '
        Me.sizeDownRight.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.sizeDownRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sizeDownRight.Location = New System.Drawing.Point(1032, 800)
        Me.sizeDownRight.Margin = New System.Windows.Forms.Padding(0)
        Me.sizeDownRight.Name = "sizeDownRight"
        Me.sizeDownRight.Size = New System.Drawing.Size(8, 8)
        Me.sizeDownRight.TabIndex = 48
        '
        'sizeLeft1
        '
        Me.sizeLeft1.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.sizeLeft1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sizeLeft1.Location = New System.Drawing.Point(0, 8)
        Me.sizeLeft1.Margin = New System.Windows.Forms.Padding(0)
        Me.sizeLeft1.Name = "sizeLeft1"
        Me.sizeLeft1.Size = New System.Drawing.Size(8, 24)
        Me.sizeLeft1.TabIndex = 47
        '
        'sizeUpRight
        '
        Me.sizeUpRight.Cursor = System.Windows.Forms.Cursors.SizeNESW
        Me.sizeUpRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sizeUpRight.Location = New System.Drawing.Point(1032, 0)
        Me.sizeUpRight.Margin = New System.Windows.Forms.Padding(0)
        Me.sizeUpRight.Name = "sizeUpRight"
        Me.sizeUpRight.Size = New System.Drawing.Size(8, 8)
        Me.sizeUpRight.TabIndex = 46
        '
        'sizeRight1
        '
        Me.sizeRight1.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.sizeRight1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sizeRight1.Location = New System.Drawing.Point(1032, 8)
        Me.sizeRight1.Margin = New System.Windows.Forms.Padding(0)
        Me.sizeRight1.Name = "sizeRight1"
        Me.sizeRight1.Size = New System.Drawing.Size(8, 24)
        Me.sizeRight1.TabIndex = 45
        '
        'sizeRight2
        '
        Me.sizeRight2.BackColor = System.Drawing.Color.SteelBlue
        Me.sizeRight2.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.sizeRight2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sizeRight2.Location = New System.Drawing.Point(1032, 32)
        Me.sizeRight2.Margin = New System.Windows.Forms.Padding(0)
        Me.sizeRight2.Name = "sizeRight2"
        Me.sizeRight2.Size = New System.Drawing.Size(8, 768)
        Me.sizeRight2.TabIndex = 44
        '
        'sizeDown
        '
        Me.sizeDown.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.sizeDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sizeDown.Location = New System.Drawing.Point(8, 800)
        Me.sizeDown.Margin = New System.Windows.Forms.Padding(0)
        Me.sizeDown.Name = "sizeDown"
        Me.sizeDown.Size = New System.Drawing.Size(1024, 8)
        Me.sizeDown.TabIndex = 43
        '
        'sizeDownLeft
        '
        Me.sizeDownLeft.Cursor = System.Windows.Forms.Cursors.SizeNESW
        Me.sizeDownLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sizeDownLeft.Location = New System.Drawing.Point(0, 800)
        Me.sizeDownLeft.Margin = New System.Windows.Forms.Padding(0)
        Me.sizeDownLeft.Name = "sizeDownLeft"
        Me.sizeDownLeft.Size = New System.Drawing.Size(8, 8)
        Me.sizeDownLeft.TabIndex = 42
        '
        'sizeLeft2
        '
        Me.sizeLeft2.BackColor = System.Drawing.Color.SteelBlue
        Me.sizeLeft2.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.sizeLeft2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sizeLeft2.Location = New System.Drawing.Point(0, 32)
        Me.sizeLeft2.Margin = New System.Windows.Forms.Padding(0)
        Me.sizeLeft2.Name = "sizeLeft2"
        Me.sizeLeft2.Size = New System.Drawing.Size(8, 768)
        Me.sizeLeft2.TabIndex = 41
        '
        'sizeUpLeft
        '
        Me.sizeUpLeft.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.sizeUpLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sizeUpLeft.Location = New System.Drawing.Point(0, 0)
        Me.sizeUpLeft.Margin = New System.Windows.Forms.Padding(0)
        Me.sizeUpLeft.Name = "sizeUpLeft"
        Me.sizeUpLeft.Size = New System.Drawing.Size(8, 8)
        Me.sizeUpLeft.TabIndex = 39
        '
        'mainPanel
        '
        Me.mainPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(63, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.mainPanel.Controls.Add(Me.browser)
        Me.mainPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mainPanel.Location = New System.Drawing.Point(8, 32)
        Me.mainPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.mainPanel.Name = "mainPanel"
        Me.mainPanel.Size = New System.Drawing.Size(1024, 768)
        Me.mainPanel.TabIndex = 0
        '
        'browser
        '
        Me.browser.BackColor = System.Drawing.Color.SteelBlue
        Me.browser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.browser.Location = New System.Drawing.Point(0, 0)
        Me.browser.NavigationInfo = Awesomium.Core.NavigationInfo.Normal
        Me.browser.Size = New System.Drawing.Size(1024, 768)
        Me.browser.Source = New System.Uri("about:blank", System.UriKind.Absolute)
        Me.browser.TabIndex = 0
        Me.browser.ViewType = Awesomium.Core.WebViewType.Window
        '
        'topPanel
        '
        Me.topPanel.BackColor = System.Drawing.Color.SteelBlue
        Me.topPanel.ColumnCount = 7
        Me.topPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.topPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.topPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.topPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.topPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.topPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.topPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.topPanel.Controls.Add(Me.sizeUp1, 0, 0)
        Me.topPanel.Controls.Add(Me.btnClose, 6, 0)
        Me.topPanel.Controls.Add(Me.btnMax, 5, 0)
        Me.topPanel.Controls.Add(Me.btnMin, 4, 0)
        Me.topPanel.Controls.Add(Me.titlePanel, 2, 0)
        Me.topPanel.Controls.Add(Me.appIcon, 1, 1)
        Me.topPanel.Controls.Add(Me.btnHome, 3, 0)
        Me.topPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.topPanel.Font = New System.Drawing.Font("Marlett", 8.0!)
        Me.topPanel.Location = New System.Drawing.Point(8, 0)
        Me.topPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.topPanel.Name = "topPanel"
        Me.topPanel.RowCount = 4
        Me.mainLayout.SetRowSpan(Me.topPanel, 2)
        Me.topPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.topPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.topPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.topPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.topPanel.Size = New System.Drawing.Size(1024, 32)
        Me.topPanel.TabIndex = 1
        '
        'sizeUp1
        '
        Me.topPanel.SetColumnSpan(Me.sizeUp1, 2)
        Me.sizeUp1.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.sizeUp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sizeUp1.Location = New System.Drawing.Point(0, 0)
        Me.sizeUp1.Margin = New System.Windows.Forms.Padding(0)
        Me.sizeUp1.Name = "sizeUp1"
        Me.sizeUp1.Size = New System.Drawing.Size(23, 7)
        Me.sizeUp1.TabIndex = 10
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnClose.Location = New System.Drawing.Point(974, 0)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(0)
        Me.btnClose.Name = "btnClose"
        Me.topPanel.SetRowSpan(Me.btnClose, 2)
        Me.btnClose.Size = New System.Drawing.Size(50, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "r"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnMax
        '
        Me.btnMax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMax.FlatAppearance.BorderSize = 0
        Me.btnMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMax.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.btnMax.Location = New System.Drawing.Point(944, 0)
        Me.btnMax.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMax.Name = "btnMax"
        Me.topPanel.SetRowSpan(Me.btnMax, 2)
        Me.btnMax.Size = New System.Drawing.Size(30, 23)
        Me.btnMax.TabIndex = 2
        Me.btnMax.Text = "1"
        Me.btnMax.UseVisualStyleBackColor = False
        '
        'btnMin
        '
        Me.btnMin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMin.FlatAppearance.BorderSize = 0
        Me.btnMin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMin.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.btnMin.Location = New System.Drawing.Point(914, 0)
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
        Me.titlePanel.Controls.Add(Me.sizeUp2, 0, 0)
        Me.titlePanel.Controls.Add(Me.lblTitle, 0, 1)
        Me.titlePanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.titlePanel.Location = New System.Drawing.Point(23, 0)
        Me.titlePanel.Margin = New System.Windows.Forms.Padding(0)
        Me.titlePanel.Name = "titlePanel"
        Me.titlePanel.RowCount = 2
        Me.topPanel.SetRowSpan(Me.titlePanel, 3)
        Me.titlePanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.titlePanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.titlePanel.Size = New System.Drawing.Size(861, 30)
        Me.titlePanel.TabIndex = 4
        '
        'sizeUp2
        '
        Me.sizeUp2.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.sizeUp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sizeUp2.Location = New System.Drawing.Point(0, 0)
        Me.sizeUp2.Margin = New System.Windows.Forms.Padding(0)
        Me.sizeUp2.Name = "sizeUp2"
        Me.sizeUp2.Size = New System.Drawing.Size(861, 5)
        Me.sizeUp2.TabIndex = 3
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.SteelBlue
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 7.8!)
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblTitle.Location = New System.Drawing.Point(3, 5)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.lblTitle.Size = New System.Drawing.Size(855, 25)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "视佳弱视宝"
        '
        'appIcon
        '
        Me.appIcon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.appIcon.Image = My.Resources.Resources.ab1
        Me.appIcon.Location = New System.Drawing.Point(7, 7)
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
        Me.btnHome.Image = My.Resources.Resources.reload
        Me.btnHome.Location = New System.Drawing.Point(887, 3)
        Me.btnHome.Name = "btnHome"
        Me.topPanel.SetRowSpan(Me.btnHome, 2)
        Me.btnHome.Size = New System.Drawing.Size(24, 17)
        Me.btnHome.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.btnHome.TabIndex = 11
        Me.btnHome.TabStop = False
        '
        'WebSessionProvider1
        '
        Me.WebSessionProvider1.DataPath = ".\Data"
        WebPreferences1.AcceptLanguage = "en-us,en,cn,zh,zh-cn"
        WebPreferences1.CustomCSS = resources.GetString("WebPreferences1.CustomCSS")
        WebPreferences1.DefaultEncoding = "utf-8"
        WebPreferences1.FileAccessFromFileURL = True
        WebPreferences1.JavascriptViewChangeSource = False
        WebPreferences1.JavascriptViewEvents = False
        WebPreferences1.JavascriptViewExecute = False
        WebPreferences1.SmoothScrolling = True
        WebPreferences1.UniversalAccessFromFileURL = True
        WebPreferences1.WebGL = True
        Me.WebSessionProvider1.Preferences = WebPreferences1
        Me.WebSessionProvider1.Views.Add(Me.browser)
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.bg
        Me.ClientSize = New System.Drawing.Size(1040, 808)
        Me.Controls.Add(Me.mainLayout)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(320, 480)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "视佳弱视宝"
        Me.mainLayout.ResumeLayout(False)
        Me.mainPanel.ResumeLayout(False)
        Me.topPanel.ResumeLayout(False)
        Me.titlePanel.ResumeLayout(False)
        Me.titlePanel.PerformLayout()
        CType(Me.appIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnHome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mainLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mainPanel As System.Windows.Forms.Panel
    Friend WithEvents topPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnMax As System.Windows.Forms.Button
    Friend WithEvents btnMin As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents titlePanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents appIcon As System.Windows.Forms.PictureBox
    Friend WithEvents sizeUpLeft As System.Windows.Forms.Panel
    Friend WithEvents sizeLeft2 As System.Windows.Forms.Panel
    Friend WithEvents sizeDownLeft As System.Windows.Forms.Panel
    Friend WithEvents sizeDown As System.Windows.Forms.Panel
    Friend WithEvents sizeRight2 As System.Windows.Forms.Panel
    Friend WithEvents sizeRight1 As System.Windows.Forms.Panel
    Friend WithEvents sizeUpRight As System.Windows.Forms.Panel
    Friend WithEvents sizeUp2 As System.Windows.Forms.Panel
    Friend WithEvents sizeLeft1 As System.Windows.Forms.Panel
    Friend WithEvents sizeDownRight As System.Windows.Forms.Panel
    Friend WithEvents sizeUp1 As System.Windows.Forms.Panel
    Friend WithEvents WebSessionProvider1 As Awesomium.Windows.Forms.WebSessionProvider
    Private WithEvents browser As Awesomium.Windows.Forms.WebControl
    Friend WithEvents btnHome As System.Windows.Forms.PictureBox

End Class
