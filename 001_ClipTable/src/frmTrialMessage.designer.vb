<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrialMessage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrialMessage))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DlAlphaButton1 = New ClipTable.DLAlphaButton()
        Me.DlAlphaButton2 = New ClipTable.DLAlphaButton()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.LinkHomepage = New System.Windows.Forms.LinkLabel()
        Me.DlAlphaButtonExtendTrialRequest = New ClipTable.DLAlphaButton()
        Me.DlAlphaButtonRegister = New ClipTable.DLAlphaButton()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri Light", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(125, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(269, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Thank you for trying ClipTable!"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri Light", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(132, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(251, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Your trial period is now over"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Calibri Light", 11.0!)
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(490, 108)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'DlAlphaButton1
        '
        Me.DlAlphaButton1.ActiveGradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButton1.ActiveGradientLowColor = System.Drawing.Color.Silver
        Me.DlAlphaButton1.ActiveOnClick = False
        Me.DlAlphaButton1.AlphaMax = CType(255, Byte)
        Me.DlAlphaButton1.AlphaMin = CType(100, Byte)
        Me.DlAlphaButton1.AlphaToolTip = Nothing
        Me.DlAlphaButton1.BackColor = System.Drawing.Color.Transparent
        Me.DlAlphaButton1.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ButtonShadow)
        Me.DlAlphaButton1.ButtonBorder = New Ascend.Border(1)
        Me.DlAlphaButton1.ButtonFont = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButton1.ButtonForeColor = System.Drawing.Color.Black
        Me.DlAlphaButton1.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.DlAlphaButton1.Caption = "Purchase"
        Me.DlAlphaButton1.CornerRadius = New Ascend.CornerRadius(8)
        Me.DlAlphaButton1.debugReset = True
        Me.DlAlphaButton1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.DlAlphaButton1.dynamicFontSize = False
        Me.DlAlphaButton1.EnterActsLikeLeftClick = True
        Me.DlAlphaButton1.FlashAlphaAnimationDelay = 1000
        Me.DlAlphaButton1.FlashAlphaAnimationInterval = 1500
        Me.DlAlphaButton1.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButton1.GradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButton1.GradientLowColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DlAlphaButton1.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.DlAlphaButton1.HighColorLumiance = 1.4!
        Me.DlAlphaButton1.HighlightBorder = False
        Me.DlAlphaButton1.HighlightGradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButton1.HighlightGradientLowColor = System.Drawing.Color.DodgerBlue
        Me.DlAlphaButton1.Image = Nothing
        Me.DlAlphaButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DlAlphaButton1.ImageHighlight = Nothing
        Me.DlAlphaButton1.ImageMakeHighlightBlue = False
        Me.DlAlphaButton1.ImageMakeHighlightBright = False
        Me.DlAlphaButton1.ImageMakeHighlightGreen = False
        Me.DlAlphaButton1.ImageMakeHighlightRed = False
        Me.DlAlphaButton1.ImageMakeHighlightYellow = False
        Me.DlAlphaButton1.IsDynamicAnimationStep = True
        Me.DlAlphaButton1.Location = New System.Drawing.Point(16, 213)
        Me.DlAlphaButton1.LowColorLuminance = 1.3!
        Me.DlAlphaButton1.Margin = New System.Windows.Forms.Padding(0)
        Me.DlAlphaButton1.Name = "DlAlphaButton1"
        Me.DlAlphaButton1.RenderMode = Ascend.Windows.Forms.RenderMode.Glass
        Me.DlAlphaButton1.ShowBorderOnHighlight = False
        Me.DlAlphaButton1.Size = New System.Drawing.Size(95, 40)
        Me.DlAlphaButton1.TabIndex = 3
        Me.DlAlphaButton1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DlAlphaButton2
        '
        Me.DlAlphaButton2.ActiveGradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButton2.ActiveGradientLowColor = System.Drawing.Color.Silver
        Me.DlAlphaButton2.ActiveOnClick = False
        Me.DlAlphaButton2.AlphaMax = CType(255, Byte)
        Me.DlAlphaButton2.AlphaMin = CType(100, Byte)
        Me.DlAlphaButton2.AlphaToolTip = Nothing
        Me.DlAlphaButton2.BackColor = System.Drawing.Color.Transparent
        Me.DlAlphaButton2.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ButtonShadow)
        Me.DlAlphaButton2.ButtonBorder = New Ascend.Border(1)
        Me.DlAlphaButton2.ButtonFont = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButton2.ButtonForeColor = System.Drawing.Color.Black
        Me.DlAlphaButton2.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.DlAlphaButton2.Caption = "Exit"
        Me.DlAlphaButton2.CornerRadius = New Ascend.CornerRadius(8)
        Me.DlAlphaButton2.debugReset = True
        Me.DlAlphaButton2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.DlAlphaButton2.dynamicFontSize = False
        Me.DlAlphaButton2.EnterActsLikeLeftClick = True
        Me.DlAlphaButton2.FlashAlphaAnimationDelay = 1000
        Me.DlAlphaButton2.FlashAlphaAnimationInterval = 1500
        Me.DlAlphaButton2.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButton2.GradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButton2.GradientLowColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DlAlphaButton2.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.DlAlphaButton2.HighColorLumiance = 1.4!
        Me.DlAlphaButton2.HighlightBorder = False
        Me.DlAlphaButton2.HighlightGradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButton2.HighlightGradientLowColor = System.Drawing.Color.DodgerBlue
        Me.DlAlphaButton2.Image = Nothing
        Me.DlAlphaButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DlAlphaButton2.ImageHighlight = Nothing
        Me.DlAlphaButton2.ImageMakeHighlightBlue = False
        Me.DlAlphaButton2.ImageMakeHighlightBright = False
        Me.DlAlphaButton2.ImageMakeHighlightGreen = False
        Me.DlAlphaButton2.ImageMakeHighlightRed = False
        Me.DlAlphaButton2.ImageMakeHighlightYellow = False
        Me.DlAlphaButton2.IsDynamicAnimationStep = True
        Me.DlAlphaButton2.Location = New System.Drawing.Point(414, 213)
        Me.DlAlphaButton2.LowColorLuminance = 1.3!
        Me.DlAlphaButton2.Margin = New System.Windows.Forms.Padding(0)
        Me.DlAlphaButton2.Name = "DlAlphaButton2"
        Me.DlAlphaButton2.RenderMode = Ascend.Windows.Forms.RenderMode.Glass
        Me.DlAlphaButton2.ShowBorderOnHighlight = False
        Me.DlAlphaButton2.Size = New System.Drawing.Size(95, 40)
        Me.DlAlphaButton2.TabIndex = 4
        Me.DlAlphaButton2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel1.Controls.Add(Me.LinkHomepage)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(13, 65)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(496, 145)
        Me.FlowLayoutPanel1.TabIndex = 5
        '
        'LinkHomepage
        '
        Me.LinkHomepage.AutoSize = True
        Me.LinkHomepage.Font = New System.Drawing.Font("Calibri Light", 11.75!)
        Me.LinkHomepage.Location = New System.Drawing.Point(3, 108)
        Me.LinkHomepage.Name = "LinkHomepage"
        Me.LinkHomepage.Size = New System.Drawing.Size(141, 19)
        Me.LinkHomepage.TabIndex = 1
        Me.LinkHomepage.TabStop = True
        Me.LinkHomepage.Text = "www.galteza.com"
        Me.LinkHomepage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DlAlphaButtonExtendTrialRequest
        '
        Me.DlAlphaButtonExtendTrialRequest.ActiveGradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButtonExtendTrialRequest.ActiveGradientLowColor = System.Drawing.Color.Silver
        Me.DlAlphaButtonExtendTrialRequest.ActiveOnClick = False
        Me.DlAlphaButtonExtendTrialRequest.AlphaMax = CType(255, Byte)
        Me.DlAlphaButtonExtendTrialRequest.AlphaMin = CType(100, Byte)
        Me.DlAlphaButtonExtendTrialRequest.AlphaToolTip = Nothing
        Me.DlAlphaButtonExtendTrialRequest.BackColor = System.Drawing.Color.Transparent
        Me.DlAlphaButtonExtendTrialRequest.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ButtonShadow)
        Me.DlAlphaButtonExtendTrialRequest.ButtonBorder = New Ascend.Border(1)
        Me.DlAlphaButtonExtendTrialRequest.ButtonFont = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButtonExtendTrialRequest.ButtonForeColor = System.Drawing.Color.Black
        Me.DlAlphaButtonExtendTrialRequest.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.DlAlphaButtonExtendTrialRequest.Caption = "Extend Trial"
        Me.DlAlphaButtonExtendTrialRequest.CornerRadius = New Ascend.CornerRadius(8)
        Me.DlAlphaButtonExtendTrialRequest.debugReset = True
        Me.DlAlphaButtonExtendTrialRequest.DialogResult = System.Windows.Forms.DialogResult.None
        Me.DlAlphaButtonExtendTrialRequest.dynamicFontSize = False
        Me.DlAlphaButtonExtendTrialRequest.EnterActsLikeLeftClick = True
        Me.DlAlphaButtonExtendTrialRequest.FlashAlphaAnimationDelay = 1000
        Me.DlAlphaButtonExtendTrialRequest.FlashAlphaAnimationInterval = 1500
        Me.DlAlphaButtonExtendTrialRequest.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButtonExtendTrialRequest.GradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButtonExtendTrialRequest.GradientLowColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DlAlphaButtonExtendTrialRequest.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.DlAlphaButtonExtendTrialRequest.HighColorLumiance = 1.4!
        Me.DlAlphaButtonExtendTrialRequest.HighlightBorder = False
        Me.DlAlphaButtonExtendTrialRequest.HighlightGradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButtonExtendTrialRequest.HighlightGradientLowColor = System.Drawing.Color.DodgerBlue
        Me.DlAlphaButtonExtendTrialRequest.Image = Nothing
        Me.DlAlphaButtonExtendTrialRequest.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DlAlphaButtonExtendTrialRequest.ImageHighlight = Nothing
        Me.DlAlphaButtonExtendTrialRequest.ImageMakeHighlightBlue = False
        Me.DlAlphaButtonExtendTrialRequest.ImageMakeHighlightBright = False
        Me.DlAlphaButtonExtendTrialRequest.ImageMakeHighlightGreen = False
        Me.DlAlphaButtonExtendTrialRequest.ImageMakeHighlightRed = False
        Me.DlAlphaButtonExtendTrialRequest.ImageMakeHighlightYellow = False
        Me.DlAlphaButtonExtendTrialRequest.IsDynamicAnimationStep = True
        Me.DlAlphaButtonExtendTrialRequest.Location = New System.Drawing.Point(299, 213)
        Me.DlAlphaButtonExtendTrialRequest.LowColorLuminance = 1.3!
        Me.DlAlphaButtonExtendTrialRequest.Margin = New System.Windows.Forms.Padding(0)
        Me.DlAlphaButtonExtendTrialRequest.Name = "DlAlphaButtonExtendTrialRequest"
        Me.DlAlphaButtonExtendTrialRequest.RenderMode = Ascend.Windows.Forms.RenderMode.Glass
        Me.DlAlphaButtonExtendTrialRequest.ShowBorderOnHighlight = False
        Me.DlAlphaButtonExtendTrialRequest.Size = New System.Drawing.Size(95, 40)
        Me.DlAlphaButtonExtendTrialRequest.TabIndex = 6
        Me.DlAlphaButtonExtendTrialRequest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DlAlphaButtonRegister
        '
        Me.DlAlphaButtonRegister.ActiveGradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButtonRegister.ActiveGradientLowColor = System.Drawing.Color.Silver
        Me.DlAlphaButtonRegister.ActiveOnClick = False
        Me.DlAlphaButtonRegister.AlphaMax = CType(255, Byte)
        Me.DlAlphaButtonRegister.AlphaMin = CType(100, Byte)
        Me.DlAlphaButtonRegister.AlphaToolTip = Nothing
        Me.DlAlphaButtonRegister.BackColor = System.Drawing.Color.Transparent
        Me.DlAlphaButtonRegister.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ButtonShadow)
        Me.DlAlphaButtonRegister.ButtonBorder = New Ascend.Border(1)
        Me.DlAlphaButtonRegister.ButtonFont = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButtonRegister.ButtonForeColor = System.Drawing.Color.Black
        Me.DlAlphaButtonRegister.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.DlAlphaButtonRegister.Caption = "Enter Registration Key"
        Me.DlAlphaButtonRegister.CornerRadius = New Ascend.CornerRadius(8)
        Me.DlAlphaButtonRegister.debugReset = True
        Me.DlAlphaButtonRegister.DialogResult = System.Windows.Forms.DialogResult.None
        Me.DlAlphaButtonRegister.dynamicFontSize = False
        Me.DlAlphaButtonRegister.EnterActsLikeLeftClick = True
        Me.DlAlphaButtonRegister.FlashAlphaAnimationDelay = 1000
        Me.DlAlphaButtonRegister.FlashAlphaAnimationInterval = 1500
        Me.DlAlphaButtonRegister.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButtonRegister.GradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButtonRegister.GradientLowColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DlAlphaButtonRegister.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.DlAlphaButtonRegister.HighColorLumiance = 1.4!
        Me.DlAlphaButtonRegister.HighlightBorder = False
        Me.DlAlphaButtonRegister.HighlightGradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButtonRegister.HighlightGradientLowColor = System.Drawing.Color.DodgerBlue
        Me.DlAlphaButtonRegister.Image = Nothing
        Me.DlAlphaButtonRegister.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DlAlphaButtonRegister.ImageHighlight = Nothing
        Me.DlAlphaButtonRegister.ImageMakeHighlightBlue = False
        Me.DlAlphaButtonRegister.ImageMakeHighlightBright = False
        Me.DlAlphaButtonRegister.ImageMakeHighlightGreen = False
        Me.DlAlphaButtonRegister.ImageMakeHighlightRed = False
        Me.DlAlphaButtonRegister.ImageMakeHighlightYellow = False
        Me.DlAlphaButtonRegister.IsDynamicAnimationStep = True
        Me.DlAlphaButtonRegister.Location = New System.Drawing.Point(130, 213)
        Me.DlAlphaButtonRegister.LowColorLuminance = 1.3!
        Me.DlAlphaButtonRegister.Margin = New System.Windows.Forms.Padding(0)
        Me.DlAlphaButtonRegister.Name = "DlAlphaButtonRegister"
        Me.DlAlphaButtonRegister.RenderMode = Ascend.Windows.Forms.RenderMode.Glass
        Me.DlAlphaButtonRegister.ShowBorderOnHighlight = False
        Me.DlAlphaButtonRegister.Size = New System.Drawing.Size(154, 40)
        Me.DlAlphaButtonRegister.TabIndex = 7
        Me.DlAlphaButtonRegister.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmTrialMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(518, 259)
        Me.Controls.Add(Me.DlAlphaButtonRegister)
        Me.Controls.Add(Me.DlAlphaButtonExtendTrialRequest)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.DlAlphaButton2)
        Me.Controls.Add(Me.DlAlphaButton1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Calibri Light", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrialMessage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Trial has been Expired"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DlAlphaButton1 As DLAlphaButton
    Friend WithEvents DlAlphaButton2 As DLAlphaButton
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents LinkHomepage As System.Windows.Forms.LinkLabel
    Friend WithEvents DlAlphaButtonExtendTrialRequest As DLAlphaButton
    Friend WithEvents DlAlphaButtonRegister As DLAlphaButton
End Class
