' Stand-in for TheArtOfDev.HtmlRenderer.WinForms.HtmlPanel (HTML Renderer), which no package registry serves for
' this build: no HTML is rendered; the panel shows the text of the HTML it is given (tags stripped) in a scrolling label.
Imports System.Text.RegularExpressions

Namespace TheArtOfDev.HtmlRenderer.WinForms

    Public Class HtmlPanel
        Inherits Panel

        Private ReadOnly _label As Label

        Public Sub New()
            AutoScroll = True
            BackColor = SystemColors.Window
            _label = New Label()
            _label.AutoSize = True
            _label.Location = New Point(Padding.Left + 4, Padding.Top + 4)
            _label.BackColor = System.Drawing.Color.Transparent
            _label.UseMnemonic = False
            Controls.Add(_label)
            FitLabelWidth()
        End Sub

        ''' <summary>The HTML shown; reading it gives back what was set.</summary>
        Public Overrides Property Text() As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
                _label.Text = HtmlToPlainText(value)
            End Set
        End Property

        ''' <summary>Kept for callers; the stand-in applies no style sheet.</summary>
        Public Property BaseStylesheet() As String

        Protected Overrides Sub OnResize(ByVal eventargs As EventArgs)
            MyBase.OnResize(eventargs)
            FitLabelWidth()
        End Sub

        Private Sub FitLabelWidth()
            If _label Is Nothing Then
                Return
            End If
            ' Wrap lines at the panel's width (less room for the vertical scroll bar).
            Dim w As Integer = ClientSize.Width - _label.Left - SystemInformation.VerticalScrollBarWidth - 4
            _label.MaximumSize = New Size(Math.Max(50, w), 0)
        End Sub

        ''' <summary>Plain text of an HTML page: script/style dropped, block ends as line breaks, tags removed, entities decoded.</summary>
        Private Shared Function HtmlToPlainText(ByVal html As String) As String
            If String.IsNullOrEmpty(html) Then
                Return ""
            End If
            Dim s As String = html
            s = Regex.Replace(s, "<(script|style|head)\b[^>]*>.*?</\1\s*>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            s = Regex.Replace(s, "<!--.*?-->", "", RegexOptions.Singleline)
            s = Regex.Replace(s, "\s+", " ")
            s = Regex.Replace(s, "<\s*br\s*/?\s*>", vbLf, RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "<\s*li\b[^>]*>", vbLf & ChrW(&H2022) & " ", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "<\s*/?\s*(p|div|h[1-6]|tr|table|ul|ol|blockquote|pre|hr)\b[^>]*>", vbLf & vbLf, RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "<[^>]*>", "")
            s = System.Net.WebUtility.HtmlDecode(s)
            s = Regex.Replace(s, "[ \t]*\n[ \t]*", vbLf)
            s = Regex.Replace(s, "\n{3,}", vbLf & vbLf)
            Return s.Trim().Replace(vbLf, Environment.NewLine)
        End Function

    End Class

End Namespace
