<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContactLinks
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.btnGooglePlus = New QuadeLio.DLAlphaButton()
        Me.btnEmail = New QuadeLio.DLAlphaButton()
        Me.btnTwitter = New QuadeLio.DLAlphaButton()
        Me.btnWWW = New QuadeLio.DLAlphaButton()
        Me.SuspendLayout()
        '
        'btnGooglePlus
        '
        Me.btnGooglePlus.AlphaMax = CType(255, Byte)
        Me.btnGooglePlus.AlphaMin = CType(50, Byte)
        Me.btnGooglePlus.AlphaToolTip = "Follow us on Google+"
        Me.btnGooglePlus.BackColor = System.Drawing.Color.Transparent
        Me.btnGooglePlus.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.btnGooglePlus.ButtonBorder = New Ascend.Border(CType(1, Byte))
        Me.btnGooglePlus.ButtonFont = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGooglePlus.ButtonForeColor = System.Drawing.Color.Black
        Me.btnGooglePlus.Caption = ""
        Me.btnGooglePlus.CornerRadius = New Ascend.CornerRadius(8)
        Me.btnGooglePlus.debugReset = True
        Me.btnGooglePlus.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnGooglePlus.dynamicFontSize = False
        Me.btnGooglePlus.EnterActsLikeLeftClick = True
        Me.btnGooglePlus.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGooglePlus.GradientHighColor = System.Drawing.Color.White
        Me.btnGooglePlus.GradientLowColor = System.Drawing.Color.LightSlateGray
        Me.btnGooglePlus.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnGooglePlus.HighlightBorder = False
        Me.btnGooglePlus.Image = Global.QuadeLio.My.Resources.Resources._1330954961_google_plus
        Me.btnGooglePlus.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnGooglePlus.Location = New System.Drawing.Point(108, 0)
        Me.btnGooglePlus.Name = "btnGooglePlus"
        Me.btnGooglePlus.ShowBorderOnHighlight = False
        Me.btnGooglePlus.Size = New System.Drawing.Size(48, 48)
        Me.btnGooglePlus.TabIndex = 2
        Me.btnGooglePlus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEmail
        '
        Me.btnEmail.AlphaMax = CType(255, Byte)
        Me.btnEmail.AlphaMin = CType(50, Byte)
        Me.btnEmail.AlphaToolTip = "Contact us"
        Me.btnEmail.BackColor = System.Drawing.Color.Transparent
        Me.btnEmail.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.btnEmail.ButtonBorder = New Ascend.Border(CType(1, Byte))
        Me.btnEmail.ButtonFont = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmail.ButtonForeColor = System.Drawing.Color.Black
        Me.btnEmail.Caption = ""
        Me.btnEmail.CornerRadius = New Ascend.CornerRadius(8)
        Me.btnEmail.debugReset = True
        Me.btnEmail.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnEmail.dynamicFontSize = False
        Me.btnEmail.EnterActsLikeLeftClick = True
        Me.btnEmail.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmail.GradientHighColor = System.Drawing.Color.White
        Me.btnEmail.GradientLowColor = System.Drawing.Color.LightSlateGray
        Me.btnEmail.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnEmail.HighlightBorder = False
        Me.btnEmail.Image = Global.QuadeLio.My.Resources.Resources._1330954084_email
        Me.btnEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnEmail.Location = New System.Drawing.Point(162, 0)
        Me.btnEmail.Name = "btnEmail"
        Me.btnEmail.ShowBorderOnHighlight = False
        Me.btnEmail.Size = New System.Drawing.Size(48, 48)
        Me.btnEmail.TabIndex = 3
        Me.btnEmail.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTwitter
        '
        Me.btnTwitter.AlphaMax = CType(255, Byte)
        Me.btnTwitter.AlphaMin = CType(50, Byte)
        Me.btnTwitter.AlphaToolTip = "Follow us on Twitter"
        Me.btnTwitter.BackColor = System.Drawing.Color.Transparent
        Me.btnTwitter.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.btnTwitter.ButtonBorder = New Ascend.Border(CType(1, Byte))
        Me.btnTwitter.ButtonFont = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTwitter.ButtonForeColor = System.Drawing.Color.Black
        Me.btnTwitter.Caption = ""
        Me.btnTwitter.CornerRadius = New Ascend.CornerRadius(8)
        Me.btnTwitter.debugReset = True
        Me.btnTwitter.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnTwitter.dynamicFontSize = False
        Me.btnTwitter.EnterActsLikeLeftClick = True
        Me.btnTwitter.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTwitter.GradientHighColor = System.Drawing.Color.White
        Me.btnTwitter.GradientLowColor = System.Drawing.Color.LightSlateGray
        Me.btnTwitter.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnTwitter.HighlightBorder = False
        Me.btnTwitter.Image = Global.QuadeLio.My.Resources.Resources._1330951801_twitter
        Me.btnTwitter.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnTwitter.Location = New System.Drawing.Point(54, 0)
        Me.btnTwitter.Name = "btnTwitter"
        Me.btnTwitter.ShowBorderOnHighlight = False
        Me.btnTwitter.Size = New System.Drawing.Size(48, 48)
        Me.btnTwitter.TabIndex = 1
        Me.btnTwitter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnWWW
        '
        Me.btnWWW.AlphaMax = CType(255, Byte)
        Me.btnWWW.AlphaMin = CType(50, Byte)
        Me.btnWWW.AlphaToolTip = Nothing
        Me.btnWWW.BackColor = System.Drawing.Color.Transparent
        Me.btnWWW.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.btnWWW.ButtonBorder = New Ascend.Border(CType(1, Byte))
        Me.btnWWW.ButtonFont = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWWW.ButtonForeColor = System.Drawing.Color.Black
        Me.btnWWW.Caption = ""
        Me.btnWWW.CornerRadius = New Ascend.CornerRadius(8)
        Me.btnWWW.debugReset = True
        Me.btnWWW.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnWWW.dynamicFontSize = False
        Me.btnWWW.EnterActsLikeLeftClick = True
        Me.btnWWW.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWWW.GradientHighColor = System.Drawing.Color.White
        Me.btnWWW.GradientLowColor = System.Drawing.Color.LightSlateGray
        Me.btnWWW.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.btnWWW.HighlightBorder = False
        Me.btnWWW.Image = Global.QuadeLio.My.Resources.Resources._1330954918_web
        Me.btnWWW.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnWWW.Location = New System.Drawing.Point(0, 0)
        Me.btnWWW.Name = "btnWWW"
        Me.btnWWW.ShowBorderOnHighlight = False
        Me.btnWWW.Size = New System.Drawing.Size(48, 48)
        Me.btnWWW.TabIndex = 0
        Me.btnWWW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContactLinks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.btnGooglePlus)
        Me.Controls.Add(Me.btnEmail)
        Me.Controls.Add(Me.btnTwitter)
        Me.Controls.Add(Me.btnWWW)
        Me.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ContactLinks"
        Me.Size = New System.Drawing.Size(217, 48)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnWWW As DLAlphaButton
    Friend WithEvents btnTwitter As DLAlphaButton
    Friend WithEvents btnEmail As DLAlphaButton
    Friend WithEvents btnGooglePlus As DLAlphaButton

End Class
