<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DlAlphaButton3 = New DLAlphaButton()
        Me.DlAlphaButton2 = New DLAlphaButton()
        Me.DlAlphaButton1 = New DLAlphaButton()
        Me.DlDataTypeSelector1 = New DLDataTypeSelector()
        Me.DlAlphaButton4 = New DLAlphaButton()
        Me.HtmlPanel1 = New TheArtOfDev.HtmlRenderer.WinForms.HtmlPanel()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(12, 133)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(98, 43)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'DlAlphaButton3
        '
        Me.DlAlphaButton3.ActiveGradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButton3.ActiveGradientLowColor = System.Drawing.Color.Silver
        Me.DlAlphaButton3.ActiveOnClick = False
        Me.DlAlphaButton3.AlphaMax = CType(255, Byte)
        Me.DlAlphaButton3.AlphaMin = CType(200, Byte)
        Me.DlAlphaButton3.AlphaToolTip = Nothing
        Me.DlAlphaButton3.BackColor = System.Drawing.Color.Transparent
        Me.DlAlphaButton3.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.DlAlphaButton3.ButtonBorder = New Ascend.Border(1)
        Me.DlAlphaButton3.ButtonFont = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButton3.ButtonForeColor = System.Drawing.Color.LightSteelBlue
        Me.DlAlphaButton3.ButtonForeColorHigh = System.Drawing.Color.Navy
        Me.DlAlphaButton3.Caption = "Sunrise!"
        Me.DlAlphaButton3.CornerRadius = New Ascend.CornerRadius(8)
        Me.DlAlphaButton3.debugReset = True
        Me.DlAlphaButton3.DialogResult = System.Windows.Forms.DialogResult.None
        Me.DlAlphaButton3.dynamicFontSize = False
        Me.DlAlphaButton3.EnterActsLikeLeftClick = True
        Me.DlAlphaButton3.FlashAlphaAnimationDelay = 1000
        Me.DlAlphaButton3.FlashAlphaAnimationInterval = 1500
        Me.DlAlphaButton3.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButton3.GradientHighColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DlAlphaButton3.GradientLowColor = System.Drawing.Color.Indigo
        Me.DlAlphaButton3.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.DlAlphaButton3.HighColorLumiance = 1.4!
        Me.DlAlphaButton3.HighlightBorder = False
        Me.DlAlphaButton3.HighlightGradientHighColor = System.Drawing.Color.Aquamarine
        Me.DlAlphaButton3.HighlightGradientLowColor = System.Drawing.Color.Salmon
        Me.DlAlphaButton3.Image = Nothing
        Me.DlAlphaButton3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DlAlphaButton3.ImageHighlight = Nothing
        Me.DlAlphaButton3.ImageMakeHighlightBlue = False
        Me.DlAlphaButton3.ImageMakeHighlightBright = False
        Me.DlAlphaButton3.ImageMakeHighlightGreen = False
        Me.DlAlphaButton3.ImageMakeHighlightRed = False
        Me.DlAlphaButton3.ImageMakeHighlightYellow = False
        Me.DlAlphaButton3.IsDynamicAnimationStep = False
        Me.DlAlphaButton3.IsTextColorAnimationEnabled = True
        Me.DlAlphaButton3.Location = New System.Drawing.Point(627, 9)
        Me.DlAlphaButton3.LowColorLuminance = 1.3!
        Me.DlAlphaButton3.Margin = New System.Windows.Forms.Padding(0)
        Me.DlAlphaButton3.Name = "DlAlphaButton3"
        Me.DlAlphaButton3.RenderMode = Ascend.Windows.Forms.RenderMode.GradientStandard
        Me.DlAlphaButton3.ShowBorderOnHighlight = False
        Me.DlAlphaButton3.Size = New System.Drawing.Size(173, 95)
        Me.DlAlphaButton3.TabIndex = 6
        Me.DlAlphaButton3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DlAlphaButton2
        '
        Me.DlAlphaButton2.ActiveGradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButton2.ActiveGradientLowColor = System.Drawing.Color.Silver
        Me.DlAlphaButton2.ActiveOnClick = False
        Me.DlAlphaButton2.AlphaMax = CType(255, Byte)
        Me.DlAlphaButton2.AlphaMin = CType(200, Byte)
        Me.DlAlphaButton2.AlphaToolTip = Nothing
        Me.DlAlphaButton2.BackColor = System.Drawing.Color.Transparent
        Me.DlAlphaButton2.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.DlAlphaButton2.ButtonBorder = New Ascend.Border(1)
        Me.DlAlphaButton2.ButtonFont = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButton2.ButtonForeColor = System.Drawing.Color.Black
        Me.DlAlphaButton2.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.DlAlphaButton2.Caption = "Button"
        Me.DlAlphaButton2.CornerRadius = New Ascend.CornerRadius(8)
        Me.DlAlphaButton2.debugReset = True
        Me.DlAlphaButton2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.DlAlphaButton2.dynamicFontSize = False
        Me.DlAlphaButton2.EnterActsLikeLeftClick = True
        Me.DlAlphaButton2.FlashAlphaAnimationDelay = 1000
        Me.DlAlphaButton2.FlashAlphaAnimationInterval = 1500
        Me.DlAlphaButton2.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButton2.GradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButton2.GradientLowColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(198, Byte), Integer))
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
        Me.DlAlphaButton2.Location = New System.Drawing.Point(230, 133)
        Me.DlAlphaButton2.LowColorLuminance = 1.3!
        Me.DlAlphaButton2.Margin = New System.Windows.Forms.Padding(0)
        Me.DlAlphaButton2.Name = "DlAlphaButton2"
        Me.DlAlphaButton2.RenderMode = Ascend.Windows.Forms.RenderMode.GradientStandard
        Me.DlAlphaButton2.ShowBorderOnHighlight = False
        Me.DlAlphaButton2.Size = New System.Drawing.Size(114, 43)
        Me.DlAlphaButton2.TabIndex = 5
        Me.DlAlphaButton2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DlAlphaButton1
        '
        Me.DlAlphaButton1.ActiveGradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButton1.ActiveGradientLowColor = System.Drawing.Color.PaleTurquoise
        Me.DlAlphaButton1.ActiveOnClick = False
        Me.DlAlphaButton1.AlphaMax = CType(255, Byte)
        Me.DlAlphaButton1.AlphaMin = CType(200, Byte)
        Me.DlAlphaButton1.AlphaToolTip = Nothing
        Me.DlAlphaButton1.BackColor = System.Drawing.Color.Transparent
        Me.DlAlphaButton1.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.DlAlphaButton1.ButtonBorder = New Ascend.Border(1)
        Me.DlAlphaButton1.ButtonFont = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButton1.ButtonForeColor = System.Drawing.Color.Black
        Me.DlAlphaButton1.ButtonForeColorHigh = System.Drawing.Color.Black
        Me.DlAlphaButton1.Caption = "Button"
        Me.DlAlphaButton1.CornerRadius = New Ascend.CornerRadius(8)
        Me.DlAlphaButton1.debugReset = True
        Me.DlAlphaButton1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.DlAlphaButton1.dynamicFontSize = False
        Me.DlAlphaButton1.EnterActsLikeLeftClick = True
        Me.DlAlphaButton1.FlashAlphaAnimationDelay = 1000
        Me.DlAlphaButton1.FlashAlphaAnimationInterval = 1500
        Me.DlAlphaButton1.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButton1.GradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButton1.GradientLowColor = System.Drawing.Color.Silver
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
        Me.DlAlphaButton1.Location = New System.Drawing.Point(113, 133)
        Me.DlAlphaButton1.LowColorLuminance = 1.3!
        Me.DlAlphaButton1.Margin = New System.Windows.Forms.Padding(0)
        Me.DlAlphaButton1.Name = "DlAlphaButton1"
        Me.DlAlphaButton1.RenderMode = Ascend.Windows.Forms.RenderMode.GradientTop
        Me.DlAlphaButton1.ShowBorderOnHighlight = False
        Me.DlAlphaButton1.Size = New System.Drawing.Size(114, 43)
        Me.DlAlphaButton1.TabIndex = 4
        Me.DlAlphaButton1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DlDataTypeSelector1
        '
        Me.DlDataTypeSelector1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlDataTypeSelector1.Location = New System.Drawing.Point(69, 60)
        Me.DlDataTypeSelector1.Name = "DlDataTypeSelector1"
        Me.DlDataTypeSelector1.ServerType = GalteZa.SQLLibConnectionSettings.Server_Type_Enum.AccessDB
        Me.DlDataTypeSelector1.Size = New System.Drawing.Size(362, 60)
        Me.DlDataTypeSelector1.TabIndex = 0
        '
        'DlAlphaButton4
        '
        Me.DlAlphaButton4.ActiveGradientHighColor = System.Drawing.Color.White
        Me.DlAlphaButton4.ActiveGradientLowColor = System.Drawing.Color.Silver
        Me.DlAlphaButton4.ActiveOnClick = False
        Me.DlAlphaButton4.AlphaMax = CType(255, Byte)
        Me.DlAlphaButton4.AlphaMin = CType(200, Byte)
        Me.DlAlphaButton4.AlphaToolTip = Nothing
        Me.DlAlphaButton4.BackColor = System.Drawing.Color.Transparent
        Me.DlAlphaButton4.BorderColor = New Ascend.BorderColor(System.Drawing.SystemColors.ActiveCaption)
        Me.DlAlphaButton4.ButtonBorder = New Ascend.Border(1)
        Me.DlAlphaButton4.ButtonFont = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButton4.ButtonForeColor = System.Drawing.Color.LightSteelBlue
        Me.DlAlphaButton4.ButtonForeColorHigh = System.Drawing.Color.Navy
        Me.DlAlphaButton4.Caption = "Quick Sunrise!"
        Me.DlAlphaButton4.CornerRadius = New Ascend.CornerRadius(8)
        Me.DlAlphaButton4.debugReset = True
        Me.DlAlphaButton4.DialogResult = System.Windows.Forms.DialogResult.None
        Me.DlAlphaButton4.dynamicFontSize = False
        Me.DlAlphaButton4.EnterActsLikeLeftClick = True
        Me.DlAlphaButton4.FlashAlphaAnimationDelay = 1000
        Me.DlAlphaButton4.FlashAlphaAnimationInterval = 1500
        Me.DlAlphaButton4.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DlAlphaButton4.GradientHighColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DlAlphaButton4.GradientLowColor = System.Drawing.Color.Indigo
        Me.DlAlphaButton4.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.DlAlphaButton4.HighColorLumiance = 1.4!
        Me.DlAlphaButton4.HighlightBorder = False
        Me.DlAlphaButton4.HighlightGradientHighColor = System.Drawing.Color.Aquamarine
        Me.DlAlphaButton4.HighlightGradientLowColor = System.Drawing.Color.Salmon
        Me.DlAlphaButton4.Image = Nothing
        Me.DlAlphaButton4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DlAlphaButton4.ImageHighlight = Nothing
        Me.DlAlphaButton4.ImageMakeHighlightBlue = False
        Me.DlAlphaButton4.ImageMakeHighlightBright = False
        Me.DlAlphaButton4.ImageMakeHighlightGreen = False
        Me.DlAlphaButton4.ImageMakeHighlightRed = False
        Me.DlAlphaButton4.ImageMakeHighlightYellow = False
        Me.DlAlphaButton4.IsDynamicAnimationStep = True
        Me.DlAlphaButton4.IsTextColorAnimationEnabled = True
        Me.DlAlphaButton4.Location = New System.Drawing.Point(434, 9)
        Me.DlAlphaButton4.LowColorLuminance = 1.3!
        Me.DlAlphaButton4.Margin = New System.Windows.Forms.Padding(0)
        Me.DlAlphaButton4.Name = "DlAlphaButton4"
        Me.DlAlphaButton4.RenderMode = Ascend.Windows.Forms.RenderMode.GradientStandard
        Me.DlAlphaButton4.ShowBorderOnHighlight = False
        Me.DlAlphaButton4.Size = New System.Drawing.Size(173, 95)
        Me.DlAlphaButton4.TabIndex = 7
        Me.DlAlphaButton4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HtmlPanel1
        '
        Me.HtmlPanel1.AutoScroll = True
        Me.HtmlPanel1.AutoScrollMinSize = New System.Drawing.Size(763, 20)
        Me.HtmlPanel1.BackColor = System.Drawing.SystemColors.Window
        Me.HtmlPanel1.BaseStylesheet = Nothing
        Me.HtmlPanel1.Location = New System.Drawing.Point(123, 211)
        Me.HtmlPanel1.Name = "HtmlPanel1"
        Me.HtmlPanel1.Size = New System.Drawing.Size(763, 402)
        Me.HtmlPanel1.TabIndex = 8
        Me.HtmlPanel1.Text = "HtmlPanel1"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(974, 640)
        Me.Controls.Add(Me.HtmlPanel1)
        Me.Controls.Add(Me.DlAlphaButton4)
        Me.Controls.Add(Me.DlAlphaButton3)
        Me.Controls.Add(Me.DlAlphaButton2)
        Me.Controls.Add(Me.DlAlphaButton1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DlDataTypeSelector1)
        Me.Name = "Form2"
        Me.Text = "__Form2"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DlDataTypeSelector1 As DLDataTypeSelector
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DlAlphaButton1 As DLAlphaButton
    Friend WithEvents DlAlphaButton2 As DLAlphaButton
    Friend WithEvents DlAlphaButton3 As DLAlphaButton
    Friend WithEvents DlAlphaButton4 As DLAlphaButton
    Friend WithEvents HtmlPanel1 As TheArtOfDev.HtmlRenderer.WinForms.HtmlPanel
End Class
