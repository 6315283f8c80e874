Imports System.Drawing.Imaging

Namespace GalteZa.Effects
    ''' <summary>
    ''' Small visual effects run on the UI thread: label colour fades, form opacity fades and an image
    ''' blend. Each fade takes Steps steps of StepDelayMs milliseconds and ends exactly on its target.
    ''' </summary>
    Public Class DLEffects
        Public Const Steps As Integer = 10
        Public Const StepDelayMs As Integer = 20

        Private ReadOnly PW As Common.DLProjectWrapper

        Public Sub New()
        End Sub

        ''' <summary>Errors in the effects are reported through the wrapper's logger.</summary>
        Public Sub New(ByVal wrapper As Common.DLProjectWrapper)
            PW = wrapper
        End Sub

        Private Sub Report(ByVal ex As Exception, ByVal name As String)
            If PW IsNot Nothing Then
                PW.ReportError(ex, "DLEffects." & name, DLLogger.LogSeverity_Enum.LogSeverity_Warning)
            Else
                Console.WriteLine("DLEffects." & name & ": " & ex.Message)
            End If
        End Sub

        ''' <summary>Colour a fraction t (0 to 1) of the way from c1 to c2, alpha included.</summary>
        Public Shared Function BlendColor(ByVal c1 As Color, ByVal c2 As Color, ByVal t As Double) As Color
            Return Color.FromArgb(CInt(c1.A + (CInt(c2.A) - c1.A) * t), CInt(c1.R + (CInt(c2.R) - c1.R) * t), CInt(c1.G + (CInt(c2.G) - c1.G) * t), CInt(c1.B + (CInt(c2.B) - c1.B) * t))
        End Function

        ''' <summary>
        ''' Fades the label's text colour: fadeIn goes from hiddenColor to shownColor, otherwise from
        ''' shownColor to hiddenColor.
        ''' </summary>
        Public Sub LabelFade(ByVal lbl As Label, ByVal shownColor As Color, ByVal hiddenColor As Color, ByVal fadeIn As Boolean)
            Try
                Dim fromC As Color = shownColor
                Dim toC As Color = hiddenColor
                If fadeIn Then
                    fromC = hiddenColor
                    toC = shownColor
                End If
                For i As Integer = 1 To Steps
                    lbl.ForeColor = BlendColor(fromC, toC, i / Steps)
                    lbl.Refresh()
                    Threading.Thread.Sleep(StepDelayMs)
                Next
            Catch ex As Exception
                Report(ex, "LabelFade")
            End Try
        End Sub

        Private Sub FadeForm(ByVal frm As Form, ByVal startOpacity As Double, ByVal endOpacity As Double)
            For i As Integer = 1 To Steps
                frm.Opacity = startOpacity + (endOpacity - startOpacity) * i / Steps
                frm.Refresh()
                Threading.Thread.Sleep(StepDelayMs)
            Next
        End Sub

        ''' <summary>Raises the form's opacity from startOpacity to endOpacity; showForm shows it first.</summary>
        Public Sub FormFadeIn(ByVal frm As Form, Optional ByVal endOpacity As Double = 1.0, Optional ByVal startOpacity As Double = 0.0, Optional ByVal showForm As Boolean = False)
            Try
                frm.Opacity = startOpacity
                If showForm AndAlso Not frm.Visible Then frm.Show()
                FadeForm(frm, startOpacity, endOpacity)
            Catch ex As Exception
                Report(ex, "FormFadeIn")
            End Try
        End Sub

        ''' <summary>Lowers the form's opacity from startOpacity to endOpacity; closeForm closes it at the end.</summary>
        Public Sub FormFadeOut(ByVal frm As Form, Optional ByVal endOpacity As Double = 0.0, Optional ByVal startOpacity As Double = 1.0, Optional ByVal closeForm As Boolean = False)
            Try
                FadeForm(frm, startOpacity, endOpacity)
                If closeForm Then frm.Close()
            Catch ex As Exception
                Report(ex, "FormFadeOut")
            End Try
        End Sub

        ''' <summary>
        ''' Draws overlay over baseImage at percent (0 to 100) opacity and returns the result, drawn
        ''' into target when it is given and as large as baseImage, else into a new bitmap.
        ''' </summary>
        Public Function BlendImageFast(ByVal baseImage As Bitmap, ByVal overlay As Bitmap, ByVal percent As Integer, Optional ByVal target As Bitmap = Nothing) As Bitmap
            If target Is Nothing OrElse target.Size <> baseImage.Size Then target = New Bitmap(baseImage.Width, baseImage.Height)
            Dim m As New ColorMatrix With {.Matrix33 = Math.Max(0, Math.Min(100, percent)) / 100.0!}
            Using g As Graphics = Graphics.FromImage(target), ia As New ImageAttributes
                ia.SetColorMatrix(m)
                g.Clear(Color.Transparent)
                g.DrawImage(baseImage, 0, 0, baseImage.Width, baseImage.Height)
                g.DrawImage(overlay, New Rectangle(0, 0, baseImage.Width, baseImage.Height), 0, 0, overlay.Width, overlay.Height, GraphicsUnit.Pixel, ia)
            End Using
            Return target
        End Function
    End Class
End Namespace
