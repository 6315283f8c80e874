Public Class DLDebugConsole

    Public Event AskToGoInvisible()

    Private _IncludeDate As Boolean = False 'if true write the date along w/ the log message

#Region "Properties"

    Public Property loggerObject As GalteZa.DLLogger
        Get
            Return Me.MyLoggerObject
        End Get
        Set(value As GalteZa.DLLogger)
            Me.MyLoggerObject = value 'assign to private var
        End Set
    End Property

    Private Function IsDarkBackground() As Boolean
        'check brightness of background, < 0.5 counts as dark
        Dim pBackColor As Color
        Dim pBrightness As Single
        pBackColor = Me.ConsoleBackColor
        pBrightness = pBackColor.GetBrightness
        ' GetBrightness ranges from 0 (black) to 1 (white).
        If pBrightness < 0.5 Then
            Return True
        Else
            Return False
        End If


    End Function


    Public Property ConsoleBackColor As Color
        Get

            Return Me.RichTextBox1.BackColor
        End Get
        Set(value As Color)
            Me.RichTextBox1.BackColor = value


        End Set

    End Property
    Public Property IncludeDate As Boolean
        Get
            Return Me._IncludeDate
        End Get
        Set(value As Boolean)
            Me._IncludeDate = value
        End Set
    End Property


    ''' <summary>
    ''' Because this field is WithEvents, assigning a logger through loggerObject hooks its
    ''' LogWriteEvent, and assigning Nothing unhooks it.
    ''' </summary>
    Private WithEvents MyLoggerObject As GalteZa.DLLogger
    ''' <summary>Two more loggers the designers name; the console does not listen to them.</summary>
    Public Property loggerObjectExtra1 As GalteZa.DLLogger
    Public Property loggerObjectExtra2 As GalteZa.DLLogger

    ''' <summary>The oldest lines are dropped beyond this many; 0 keeps all.</summary>
    Public Property MaximumLines As Integer = 100000
    ''' <summary>Keeps the newest line in view.</summary>
    Public Property ScrollEnabled As Boolean = True
    ''' <summary>
    ''' The severities shown, one bit each: bit n (value 2^n) for severity n, so 30 shows Verbose (1)
    ''' to Error (4) and the default 62 adds Custom (5).
    ''' </summary>
    Public Property SeverityOutput As Integer = 62
    ''' <summary>Name of the pipe the designers give the console; nothing here opens it.</summary>
    Public Property PipeName As String

#End Region


    Public Sub test()
        Me.RichTextBox1.SelectionColor = Color.Blue
        Me.RichTextBox1.AppendText("Hello ")
        Me.RichTextBox1.SelectionColor = Color.Red
        Me.RichTextBox1.AppendText("World")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        test()
    End Sub

    Public Delegate Sub MyLoggerWriteToLog(ByVal LogMessage As String, ByVal LogSeverity As GalteZa.DLLogger.LogSeverity_Enum)

    'when the logger raises an event, try to write the line to the output console
    Private Sub MyLoggerObject_LogWriteEvent(ByVal LogMessage As String, ByVal LogSeverity As GalteZa.DLLogger.LogSeverity_Enum) Handles MyLoggerObject.LogWriteEvent
        Try
            If LogSeverity < 0 OrElse LogSeverity > 30 OrElse (SeverityOutput And (1 << LogSeverity)) = 0 Then
                Return
            End If
            If Me.InvokeRequired = False Then
                If Me.MyLoggerObject IsNot Nothing Then

                    ' The colour must be set before AppendText so the new text takes it. The
                    ' colour choice depends on whether the background is dark.
                    Me.RichTextBox1.SelectionColor = Color.FromArgb(255, MyLogger.GetColorBySeverity(LogSeverity, Me.IsDarkBackground))
                    If Me.IncludeDate = True Then

                        LogMessage = "[" & Now.ToString & "] " & LogMessage

                    End If
                    Me.RichTextBox1.AppendText(LogMessage & vbCrLf)
                    ' Putting the caret at the end keeps each later append, and its colour, after
                    ' the existing text.
                    Me.RichTextBox1.SelectionStart = Me.RichTextBox1.TextLength
                    TrimLines()
                    If ScrollEnabled Then
                        Me.RichTextBox1.ScrollToCaret()
                    End If

                End If
            Else
                ' Logger events may arrive on a worker thread. Invoke re-enters this handler on
                ' the UI thread and blocks the caller until the line is written.
                Me.Invoke(New MyLoggerWriteToLog(AddressOf MyLoggerObject_LogWriteEvent), LogMessage, LogSeverity)

            End If

        Catch ex As Exception
            ' Errors only go to the console, so a failed write never throws back into the logger.
            Console.WriteLine("DLDebugConsole Error: " & ex.Message)
        End Try

    End Sub

    Private Sub TrimLines()
        Dim extra As Integer = Me.RichTextBox1.Lines.Length - 1 - MaximumLines
        If MaximumLines <= 0 OrElse extra <= 0 Then
            Return
        End If
        Me.RichTextBox1.ReadOnly = False
        Me.RichTextBox1.Select(0, Me.RichTextBox1.GetFirstCharIndexFromLine(extra))
        Me.RichTextBox1.SelectedText = ""
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.SelectionStart = Me.RichTextBox1.TextLength
    End Sub

    Private Sub cMenuClear_Click(sender As Object, e As EventArgs) Handles cMenuClear.Click
        Me.RichTextBox1.Clear()
    End Sub

    Private Sub cMenuCopy_Click(sender As Object, e As EventArgs) Handles cMenuCopy.Click
        'add selected text to the clipboard
        Try
            ' With nothing selected, SelectedText is empty, which SetText rejects. The catch
            ' absorbs that.
            Clipboard.SetText(Me.RichTextBox1.SelectedText, TextDataFormat.Text)
        Catch ex As Exception
            Console.WriteLine("DLDebugConsole Error: " & ex.Message)

        End Try
    End Sub

    Private Sub MakeMeInvisibleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MakeMeInvisibleToolStripMenuItem.Click
        ' The control does not hide itself; the host decides.
        RaiseEvent AskToGoInvisible() 'fire off event to ask the host to remove us from screen
    End Sub

End Class
