<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lnkHomepage = New System.Windows.Forms.LinkLabel()
        Me.pUpgradeProgress = New System.Windows.Forms.Panel()
        Me.lblDownloading = New System.Windows.Forms.Label()
        Me.pbUpgrade = New System.Windows.Forms.ProgressBar()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.TimerThreadCheckingForUpgrade = New System.Windows.Forms.Timer(Me.components)
        Me.lblLatestVersionRunning = New System.Windows.Forms.Label()
        Me.lblNewVersionAvailable = New System.Windows.Forms.Label()
        Me.pbUpgrade1 = New System.Windows.Forms.Panel()
        Me.btnUpgrade = New System.Windows.Forms.Button()
        Me.cVersionCheck = New MRG.Controls.UI.LoadingCircle()
        Me.lblCheckingForLatestVersion = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.ContactLinks1 = New ClipTable.QuadeLio()
        Me.lnkChangeLog = New System.Windows.Forms.LinkLabel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.imgLatestVersionOkSign = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TimerLogoAnimation = New System.Windows.Forms.Timer(Me.components)
        Me.CPUCheckBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.EasterEgg1 = New System.Windows.Forms.PictureBox()
        Me.DlWindowTitle1 = New ClipTable.DLWindowTitle()
        Me.btnAbout = New ClipTable.DLAlphaButton()
        Me.btnOK2 = New ClipTable.DLAlphaButton()
        Me.lblRegInfo = New System.Windows.Forms.Label()
        Me.pUpgradeProgress.SuspendLayout()
        Me.pbUpgrade1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLatestVersionOkSign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EasterEgg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(23, 77)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lnkHomepage
        '
        Me.lnkHomepage.ActiveLinkColor = System.Drawing.Color.Blue
        Me.lnkHomepage.AutoSize = True
        Me.lnkHomepage.BackColor = System.Drawing.Color.Transparent
        Me.lnkHomepage.Font = New System.Drawing.Font("Segoe UI Light", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkHomepage.Location = New System.Drawing.Point(301, 277)
        Me.lnkHomepage.Name = "lnkHomepage"
        Me.lnkHomepage.Size = New System.Drawing.Size(173, 25)
        Me.lnkHomepage.TabIndex = 8
        Me.lnkHomepage.TabStop = True
        Me.lnkHomepage.Text = "www.galteza.example"
        Me.lnkHomepage.Visible = False
        Me.lnkHomepage.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'pUpgradeProgress
        '
        Me.pUpgradeProgress.BackColor = System.Drawing.Color.Gainsboro
        Me.pUpgradeProgress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pUpgradeProgress.Controls.Add(Me.lblDownloading)
        Me.pUpgradeProgress.Controls.Add(Me.pbUpgrade)
        Me.pUpgradeProgress.Location = New System.Drawing.Point(306, 131)
        Me.pUpgradeProgress.Name = "pUpgradeProgress"
        Me.pUpgradeProgress.Size = New System.Drawing.Size(399, 133)
        Me.pUpgradeProgress.TabIndex = 10
        Me.pUpgradeProgress.Visible = False
        '
        'lblDownloading
        '
        Me.lblDownloading.AutoSize = True
        Me.lblDownloading.Font = New System.Drawing.Font("Segoe UI Light", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDownloading.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblDownloading.Location = New System.Drawing.Point(52, 28)
        Me.lblDownloading.Name = "lblDownloading"
        Me.lblDownloading.Size = New System.Drawing.Size(280, 37)
        Me.lblDownloading.TabIndex = 1
        Me.lblDownloading.Text = "Downloading updates..."
        '
        'pbUpgrade
        '
        Me.pbUpgrade.Location = New System.Drawing.Point(12, 73)
        Me.pbUpgrade.Name = "pbUpgrade"
        Me.pbUpgrade.Size = New System.Drawing.Size(374, 44)
        Me.pbUpgrade.TabIndex = 0
        '
        'BackgroundWorker1
        '
        '
        'TimerThreadCheckingForUpgrade
        '
        Me.TimerThreadCheckingForUpgrade.Enabled = True
        Me.TimerThreadCheckingForUpgrade.Interval = 1000
        '
        'lblLatestVersionRunning
        '
        Me.lblLatestVersionRunning.AutoSize = True
        Me.lblLatestVersionRunning.BackColor = System.Drawing.Color.Transparent
        Me.lblLatestVersionRunning.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLatestVersionRunning.ForeColor = System.Drawing.Color.Green
        Me.lblLatestVersionRunning.Location = New System.Drawing.Point(36, 407)
        Me.lblLatestVersionRunning.Name = "lblLatestVersionRunning"
        Me.lblLatestVersionRunning.Size = New System.Drawing.Size(192, 15)
        Me.lblLatestVersionRunning.TabIndex = 11
        Me.lblLatestVersionRunning.Text = "You are running the latest version..."
        Me.lblLatestVersionRunning.Visible = False
        '
        'lblNewVersionAvailable
        '
        Me.lblNewVersionAvailable.AutoSize = True
        Me.lblNewVersionAvailable.Font = New System.Drawing.Font("Segoe UI Light", 14.0!)
        Me.lblNewVersionAvailable.ForeColor = System.Drawing.Color.Green
        Me.lblNewVersionAvailable.Location = New System.Drawing.Point(7, 14)
        Me.lblNewVersionAvailable.Name = "lblNewVersionAvailable"
        Me.lblNewVersionAvailable.Size = New System.Drawing.Size(338, 25)
        Me.lblNewVersionAvailable.TabIndex = 0
        Me.lblNewVersionAvailable.Text = "New Version Available, Click to upgrade..."
        '
        'pbUpgrade1
        '
        Me.pbUpgrade1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbUpgrade1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbUpgrade1.Controls.Add(Me.btnUpgrade)
        Me.pbUpgrade1.Controls.Add(Me.lblNewVersionAvailable)
        Me.pbUpgrade1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pbUpgrade1.Location = New System.Drawing.Point(272, 327)
        Me.pbUpgrade1.Name = "pbUpgrade1"
        Me.pbUpgrade1.Size = New System.Drawing.Size(458, 51)
        Me.pbUpgrade1.TabIndex = 13
        Me.pbUpgrade1.Visible = False
        '
        'btnUpgrade
        '
        Me.btnUpgrade.Font = New System.Drawing.Font("Segoe UI Light", 10.0!)
        Me.btnUpgrade.ForeColor = System.Drawing.Color.Black
        Me.btnUpgrade.Image = Global.ClipTable.My.Resources.Resources._1344494991_star
        Me.btnUpgrade.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpgrade.Location = New System.Drawing.Point(347, 5)
        Me.btnUpgrade.Name = "btnUpgrade"
        Me.btnUpgrade.Size = New System.Drawing.Size(99, 39)
        Me.btnUpgrade.TabIndex = 1
        Me.btnUpgrade.Text = "Upgrade"
        Me.btnUpgrade.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUpgrade.UseVisualStyleBackColor = True
        '
        'cVersionCheck
        '
        Me.cVersionCheck.Active = True
        Me.cVersionCheck.Color = System.Drawing.Color.CornflowerBlue
        Me.cVersionCheck.InnerCircleRadius = 8
        Me.cVersionCheck.Location = New System.Drawing.Point(2, 402)
        Me.cVersionCheck.Name = "cVersionCheck"
        Me.cVersionCheck.NumberSpoke = 24
        Me.cVersionCheck.OuterCircleRadius = 9
        Me.cVersionCheck.RotationSpeed = 30
        Me.cVersionCheck.Size = New System.Drawing.Size(31, 24)
        Me.cVersionCheck.SpokeThickness = 4
        Me.cVersionCheck.StylePreset = MRG.Controls.UI.LoadingCircle.StylePresets.IE7
        Me.cVersionCheck.TabIndex = 14
        Me.cVersionCheck.Text = "LoadingCircle1"
        '
        'lblCheckingForLatestVersion
        '
        Me.lblCheckingForLatestVersion.AutoSize = True
        Me.lblCheckingForLatestVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblCheckingForLatestVersion.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckingForLatestVersion.ForeColor = System.Drawing.Color.Black
        Me.lblCheckingForLatestVersion.Location = New System.Drawing.Point(36, 407)
        Me.lblCheckingForLatestVersion.Name = "lblCheckingForLatestVersion"
        Me.lblCheckingForLatestVersion.Size = New System.Drawing.Size(155, 15)
        Me.lblCheckingForLatestVersion.TabIndex = 15
        Me.lblCheckingForLatestVersion.Text = "Checking for latest version..."
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Gray
        Me.lblVersion.Location = New System.Drawing.Point(58, 46)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(27, 13)
        Me.lblVersion.TabIndex = 16
        Me.lblVersion.Text = "v0.0"
        '
        'ContactLinks1
        '
        Me.ContactLinks1.BackColor = System.Drawing.Color.Transparent
        Me.ContactLinks1.emailLink = "mailto:support@galteza.example"
        Me.ContactLinks1.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContactLinks1.GradientHighColor = System.Drawing.Color.White
        Me.ContactLinks1.GradientLowColor = System.Drawing.Color.Silver
        Me.ContactLinks1.Location = New System.Drawing.Point(726, 268)
        Me.ContactLinks1.MinimumAlpha = CType(150, Byte)
        Me.ContactLinks1.Name = "ContactLinks1"
        Me.ContactLinks1.Size = New System.Drawing.Size(227, 54)
        Me.ContactLinks1.TabIndex = 18
        Me.ContactLinks1.twitterLink = "https://twitter.com/#!/galteza"
        Me.ContactLinks1.wwwLink = "http://www.galteza.example"
        '
        'lnkChangeLog
        '
        Me.lnkChangeLog.AutoSize = True
        Me.lnkChangeLog.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkChangeLog.Location = New System.Drawing.Point(88, 310)
        Me.lnkChangeLog.Name = "lnkChangeLog"
        Me.lnkChangeLog.Size = New System.Drawing.Size(94, 15)
        Me.lnkChangeLog.TabIndex = 19
        Me.lnkChangeLog.TabStop = True
        Me.lnkChangeLog.Text = "View ChangeLog"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = Global.ClipTable.My.Resources.Resources.ClipTable_Logo1_Highlight
        Me.PictureBox3.Location = New System.Drawing.Point(12, 64)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(107, 85)
        Me.PictureBox3.TabIndex = 24
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'imgLatestVersionOkSign
        '
        Me.imgLatestVersionOkSign.Image = Global.ClipTable.My.Resources.Resources.icontexto_webdev_ok_032x032
        Me.imgLatestVersionOkSign.Location = New System.Drawing.Point(4, 395)
        Me.imgLatestVersionOkSign.Name = "imgLatestVersionOkSign"
        Me.imgLatestVersionOkSign.Size = New System.Drawing.Size(33, 33)
        Me.imgLatestVersionOkSign.TabIndex = 17
        Me.imgLatestVersionOkSign.TabStop = False
        Me.imgLatestVersionOkSign.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.ClipTable.My.Resources.Resources.ClipTable_Logo1
        Me.PictureBox1.Location = New System.Drawing.Point(12, 64)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(272, 301)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.ClipTable.My.Resources.Resources.GalteZa_Logo_3
        Me.PictureBox2.Location = New System.Drawing.Point(12, 64)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(946, 301)
        Me.PictureBox2.TabIndex = 6
        Me.PictureBox2.TabStop = False
        '
        'TimerLogoAnimation
        '
        Me.TimerLogoAnimation.Interval = 12
        '
        'CPUCheckBackgroundWorker
        '
        '
        'EasterEgg1
        '
        Me.EasterEgg1.Image = CType(resources.GetObject("EasterEgg1.Image"), System.Drawing.Image)
        Me.EasterEgg1.Location = New System.Drawing.Point(12, 64)
        Me.EasterEgg1.Name = "EasterEgg1"
        Me.EasterEgg1.Size = New System.Drawing.Size(270, 292)
        Me.EasterEgg1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.EasterEgg1.TabIndex = 25
        Me.EasterEgg1.TabStop = False
        Me.EasterEgg1.Visible = False
        '
        'DlWindowTitle1
        '
        Me.DlWindowTitle1.AlphaAnimation = True
        Me.DlWindowTitle1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DlWindowTitle1.AnchorInParentWindow = True
        Me.DlWindowTitle1.AntiAlias = False
        Me.DlWindowTitle1.BackColor = System.Drawing.Color.Transparent
        Me.DlWindowTitle1.ButtonsHighlightGradientHighColor = System.Drawing.Color.White
        Me.DlWindowTitle1.ButtonsHighlightGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.DlWindowTitle1.CloseButtonColorOverride = False
        Me.DlWindowTitle1.CloseButtonColorOverrideGradientHighColor = System.Drawing.Color.Silver
        Me.DlWindowTitle1.CloseButtonColorOverrideGradientLowColor = System.Drawing.Color.White
        Me.DlWindowTitle1.CloseButtonColorOverrideHighlightGradientHighColor = System.Drawing.Color.White
        Me.DlWindowTitle1.CloseButtonColorOverrideHighlightGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.DlWindowTitle1.CloseButtonVisible = True
        Me.DlWindowTitle1.ControlButtonsWidth = 18
        Me.DlWindowTitle1.ControlsAlphaLevel = CType(180, Byte)
        Me.DlWindowTitle1.Curve = 8
        Me.DlWindowTitle1.debugReset = True
        Me.DlWindowTitle1.DynamicIconSize = True
        Me.DlWindowTitle1.DynamicTitleSize = True
        Me.DlWindowTitle1.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlWindowTitle1.GradientHighColor = System.Drawing.Color.Silver
        Me.DlWindowTitle1.GradientLowColor = System.Drawing.Color.White
        Me.DlWindowTitle1.Icon = CType(resources.GetObject("DlWindowTitle1.Icon"), System.Drawing.Icon)
        Me.DlWindowTitle1.IconMouseOver = CType(resources.GetObject("DlWindowTitle1.IconMouseOver"), System.Drawing.Icon)
        Me.DlWindowTitle1.Icons3D = True
        Me.DlWindowTitle1.Image = CType(resources.GetObject("DlWindowTitle1.Image"), System.Drawing.Image)
        Me.DlWindowTitle1.IsDockingWindow = False
        Me.DlWindowTitle1.Location = New System.Drawing.Point(0, 0)
        Me.DlWindowTitle1.Margin = New System.Windows.Forms.Padding(0)
        Me.DlWindowTitle1.MaxButtonEnabled = True
        Me.DlWindowTitle1.MaxButtonVisible = False
        Me.DlWindowTitle1.MinButtonVisible = False
        Me.DlWindowTitle1.Moveable = True
        Me.DlWindowTitle1.Name = "DlWindowTitle1"
        Me.DlWindowTitle1.OverrideAutoEvent_Close = False
        Me.DlWindowTitle1.PanelAlphaLevel = CType(144, Byte)
        Me.DlWindowTitle1.RenderMode = Ascend.Windows.Forms.RenderMode.DisplayDriverOff
        Me.DlWindowTitle1.ShadeButtonVisible = False
        Me.DlWindowTitle1.ShowBorder = False
        Me.DlWindowTitle1.Size = New System.Drawing.Size(969, 53)
        Me.DlWindowTitle1.TabIndex = 7
        Me.DlWindowTitle1.Title = "ClipTable"
        Me.DlWindowTitle1.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlWindowTitle1.TitleForeColor = System.Drawing.Color.SteelBlue
        Me.DlWindowTitle1.TopMostPreview = False
        Me.DlWindowTitle1.WindowMenu = Nothing
        Me.DlWindowTitle1.WindowMenuButtonVisible = False
        Me.DlWindowTitle1.WindowState = System.Windows.Forms.FormWindowState.Normal
        '
        'btnAbout
        '
        Me.btnAbout.ActiveGradientHighColor = System.Drawing.Color.White
        Me.btnAbout.ActiveGradientLowColor = System.Drawing.Color.Silver
        Me.btnAbout.ActiveOnClick = False
        Me.btnAbout.AlphaMax = CType(255, Byte)
        Me.btnAbout.AlphaMin = CType(160, Byte)
        Me.btnAbout.AlphaToolTip = "Quick Help"
        Me.btnAbout.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAbout.BackColor = System.Drawing.Color.Transparent
        Me.btnAbout.BorderColor = New Ascend.BorderColor(System.Drawing.Color.Silver)
        Me.btnAbout.ButtonBorder = New Ascend.Border(2)
        Me.btnAbout.ButtonFont = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbout.ButtonForeColor = System.Drawing.Color.Black
        Me.btnAbout.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.btnAbout.Caption = ""
        Me.btnAbout.CornerRadius = New Ascend.CornerRadius(16)
        Me.btnAbout.debugReset = True
        Me.btnAbout.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnAbout.dynamicFontSize = False
        Me.btnAbout.EnterActsLikeLeftClick = True
        Me.btnAbout.FlashAlphaAnimationDelay = 1000
        Me.btnAbout.FlashAlphaAnimationInterval = 1500
        Me.btnAbout.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbout.GradientHighColor = System.Drawing.Color.SteelBlue
        Me.btnAbout.GradientLowColor = System.Drawing.Color.Silver
        Me.btnAbout.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnAbout.HighColorLumiance = 1.4!
        Me.btnAbout.HighlightBorder = False
        Me.btnAbout.HighlightGradientHighColor = System.Drawing.Color.Transparent
        Me.btnAbout.HighlightGradientLowColor = System.Drawing.Color.DeepSkyBlue
        Me.btnAbout.Image = CType(resources.GetObject("btnAbout.Image"), System.Drawing.Image)
        Me.btnAbout.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnAbout.ImageHighlight = Global.ClipTable.My.Resources.Resources.help22
        Me.btnAbout.ImageIndex = -1
        Me.btnAbout.ImageKey = ""
        Me.btnAbout.ImageList = Nothing
        Me.btnAbout.ImageMakeHighlightBlue = False
        Me.btnAbout.ImageMakeHighlightBright = False
        Me.btnAbout.ImageMakeHighlightGreen = False
        Me.btnAbout.ImageMakeHighlightRed = False
        Me.btnAbout.ImageMakeHighlightYellow = False
        Me.btnAbout.IsDynamicAnimationStep = True
        Me.btnAbout.IsImageAnimationEnabled = True
        Me.btnAbout.Location = New System.Drawing.Point(822, 383)
        Me.btnAbout.LowColorLuminance = 1.3!
        Me.btnAbout.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.RenderMode = Ascend.Windows.Forms.RenderMode.DisplayDriverOff
        Me.btnAbout.ShowBorderOnHighlight = False
        Me.btnAbout.Size = New System.Drawing.Size(34, 45)
        Me.btnAbout.TabIndex = 23
        Me.btnAbout.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAbout.TextColor = System.Drawing.SystemColors.MenuText
        '
        'btnOK2
        '
        Me.btnOK2.ActiveGradientHighColor = System.Drawing.Color.White
        Me.btnOK2.ActiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOK2.ActiveOnClick = False
        Me.btnOK2.AlphaMax = CType(255, Byte)
        Me.btnOK2.AlphaMin = CType(222, Byte)
        Me.btnOK2.AlphaToolTip = "Close this window"
        Me.btnOK2.BackColor = System.Drawing.Color.Transparent
        Me.btnOK2.BorderColor = New Ascend.BorderColor(System.Drawing.Color.Silver)
        Me.btnOK2.ButtonBorder = New Ascend.Border(2)
        Me.btnOK2.ButtonFont = New System.Drawing.Font("Segoe UI Light", 14.25!)
        Me.btnOK2.ButtonForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnOK2.ButtonForeColorHigh = System.Drawing.Color.DarkGreen
        Me.btnOK2.Caption = "OK"
        Me.btnOK2.CornerRadius = New Ascend.CornerRadius(8)
        Me.btnOK2.debugReset = True
        Me.btnOK2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnOK2.dynamicFontSize = False
        Me.btnOK2.EnterActsLikeLeftClick = True
        Me.btnOK2.FlashAlphaAnimationDelay = 1000
        Me.btnOK2.FlashAlphaAnimationInterval = 1500
        Me.btnOK2.Font = New System.Drawing.Font("Segoe UI Light", 14.25!)
        Me.btnOK2.GradientHighColor = System.Drawing.Color.White
        Me.btnOK2.GradientLowColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(213, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.btnOK2.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnOK2.HighColorLumiance = 1.4!
        Me.btnOK2.HighlightBorder = False
        Me.btnOK2.HighlightGradientHighColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOK2.HighlightGradientLowColor = System.Drawing.Color.GreenYellow
        Me.btnOK2.Image = CType(resources.GetObject("btnOK2.Image"), System.Drawing.Image)
        Me.btnOK2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK2.ImageHighlight = Global.ClipTable.My.Resources.Resources.icontexto_webdev_ok_032x032
        Me.btnOK2.ImageIndex = -1
        Me.btnOK2.ImageKey = ""
        Me.btnOK2.ImageList = Nothing
        Me.btnOK2.ImageMakeHighlightBlue = False
        Me.btnOK2.ImageMakeHighlightBright = False
        Me.btnOK2.ImageMakeHighlightGreen = False
        Me.btnOK2.ImageMakeHighlightRed = False
        Me.btnOK2.ImageMakeHighlightYellow = False
        Me.btnOK2.IsDynamicAnimationStep = True
        Me.btnOK2.IsImageAnimationEnabled = True
        Me.btnOK2.IsTextColorAnimationEnabled = True
        Me.btnOK2.Location = New System.Drawing.Point(862, 383)
        Me.btnOK2.LowColorLuminance = 1.3!
        Me.btnOK2.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.btnOK2.Name = "btnOK2"
        Me.btnOK2.RenderMode = Ascend.Windows.Forms.RenderMode.DisplayDriverOff
        Me.btnOK2.ShowBorderOnHighlight = True
        Me.btnOK2.Size = New System.Drawing.Size(91, 45)
        Me.btnOK2.TabIndex = 4
        Me.btnOK2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOK2.TextColor = System.Drawing.SystemColors.MenuText
        '
        'lblRegInfo
        '
        Me.lblRegInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRegInfo.Font = New System.Drawing.Font("Calibri", 10.25!)
        Me.lblRegInfo.ForeColor = System.Drawing.Color.Navy
        Me.lblRegInfo.Location = New System.Drawing.Point(247, 383)
        Me.lblRegInfo.Name = "lblRegInfo"
        Me.lblRegInfo.Size = New System.Drawing.Size(521, 51)
        Me.lblRegInfo.TabIndex = 26
        Me.lblRegInfo.Text = "Regisited to:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Trial" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "support@galteza.example" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lblRegInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblRegInfo.Visible = False
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(967, 437)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblRegInfo)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.DlWindowTitle1)
        Me.Controls.Add(Me.ContactLinks1)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.lnkChangeLog)
        Me.Controls.Add(Me.imgLatestVersionOkSign)
        Me.Controls.Add(Me.lblCheckingForLatestVersion)
        Me.Controls.Add(Me.cVersionCheck)
        Me.Controls.Add(Me.pbUpgrade1)
        Me.Controls.Add(Me.lblLatestVersionRunning)
        Me.Controls.Add(Me.pUpgradeProgress)
        Me.Controls.Add(Me.lnkHomepage)
        Me.Controls.Add(Me.btnOK2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.EasterEgg1)
        Me.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Transparent
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximumSize = New System.Drawing.Size(983, 453)
        Me.MinimumSize = New System.Drawing.Size(983, 453)
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.Lime
        Me.pUpgradeProgress.ResumeLayout(False)
        Me.pUpgradeProgress.PerformLayout()
        Me.pbUpgrade1.ResumeLayout(False)
        Me.pbUpgrade1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLatestVersionOkSign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EasterEgg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents btnOK2 As DLAlphaButton
    Friend WithEvents Button1 As Button
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents DlWindowTitle1 As DLWindowTitle
    Friend WithEvents lnkHomepage As LinkLabel
    Friend WithEvents pUpgradeProgress As Panel
    Friend WithEvents pbUpgrade As ProgressBar
    Friend WithEvents lblDownloading As Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents TimerThreadCheckingForUpgrade As Timer
    Friend WithEvents lblLatestVersionRunning As Label
    Friend WithEvents btnUpgrade As Button
    Friend WithEvents lblNewVersionAvailable As Label
    Friend WithEvents pbUpgrade1 As Panel
    Friend WithEvents cVersionCheck As MRG.Controls.UI.LoadingCircle
    Friend WithEvents lblCheckingForLatestVersion As Label
    Friend WithEvents lblVersion As Label
    Friend WithEvents imgLatestVersionOkSign As PictureBox
    Friend WithEvents ContactLinks1 As QuadeLio
    Friend WithEvents lnkChangeLog As LinkLabel
    Friend WithEvents btnAbout As DLAlphaButton
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents TimerLogoAnimation As Timer
    Friend WithEvents CPUCheckBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents EasterEgg1 As PictureBox
    Friend WithEvents lblRegInfo As Label
End Class
