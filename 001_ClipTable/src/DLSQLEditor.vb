Imports ICSharpCode.TextEditor
Imports Ascend

Public Class DLSQLEditor
    Private _LastException As Exception
    ''' <summary>
    ''' Records the exception for later inspection, then logs the optional prefix followed by the
    ''' message as a warning; any exception thrown while logging is swallowed, so reporting an error
    ''' never raises a new one.
    ''' </summary>
    Private Sub ReportError(ByVal ex As Exception, Optional ByVal sExtra As String = "")
        Try
            _LastException = ex
            WriteDebug("DLSQLEditor: " & sExtra & ex.Message, "DLSQLEditor", GalteZa.DLLogger.LogSeverity_Enum.Warning)
        Catch
        End Try
    End Sub

    ''' <summary>The editor's text.</summary>
    Public Overrides Property Text() As String
        Get
            Return SQLText.Text
        End Get
        Set(ByVal value As String)
            ' Refresh repaints at once so the new text shows without waiting for the next paint
            ' cycle.
            SQLText.Text = value
            SQLText.Refresh()
        End Set
    End Property

    ''' <summary>Names the highlighting of the text (for example "SQL"); "" shows plain text.</summary>
    Public Sub SetHighlighting(ByVal name As String)
        SQLText.SetHighlighting(name)
    End Sub

    ''------------------------------------
    '''-- now for each of our object options
    ''------------------------------------

    Public Property IsReadOnly() As Boolean
        Get
            Return SQLText.IsReadOnly
        End Get
        Set(ByVal bValue As Boolean)
            SQLText.IsReadOnly = bValue
        End Set
    End Property

    Public Property ToolbarVisible() As Boolean
        Get
            Return _ToolbarVisible
        End Get
        Set(ByVal bIsVisible As Boolean)
            ' The layout is computed only when this property is set, from the control's height at
            ' that moment. For example, with Height 300, panel height 40 and top and bottom
            ' margins of 3: shown gives Top 40 and Height 300-40-3-3-10 = 244; hidden gives Top 1
            ' and Height 300-3-3-10 = 284.
            _ToolbarVisible = bIsVisible
            If bIsVisible Then
                gOptionsPanel.Visible = True
                SQLText.Top = gOptionsPanel.Height
                SQLText.Height = Me.Height - SQLText.Top - Me.Margin.Top - Me.Margin.Bottom - 10
            Else
                gOptionsPanel.Visible = False

                SQLText.Top = 1
                SQLText.Height = Me.Height - Me.Margin.Top - Me.Margin.Bottom - 10
            End If
        End Set
    End Property

    Private _ToolbarVisible As Boolean

    Public Property BackgroundColor() As Color
        Get
            Return SQLText.BackColor
        End Get
        Set(ByVal value As Color)
            SQLText.BackColor = value
        End Set
    End Property

    Public Property HighlightButtonVisible() As Boolean

    ''' <summary>
    ''' The initializer only sets the field; the panel's gradient colour changes only when the
    ''' property setter runs.
    ''' </summary>
    Private _ToolbarHighColor As Color = Color.White
    Public Property ToolbarHighColor() As Color
        Get
            Return _ToolbarHighColor
        End Get
        Set(ByVal value As Color)
            _ToolbarHighColor = value
            gOptionsPanel.GradientHighColor = value
        End Set
    End Property

    Private _ToolbarLowColor As Color = Color.LightSkyBlue
    Public Property ToolbarLowColor() As Color
        Get
            Return _ToolbarLowColor
        End Get
        Set(ByVal value As Color)
            _ToolbarLowColor = value
            gOptionsPanel.GradientLowColor = value
        End Set
    End Property

    Private Sub DocumentEventHandler( _
    ByVal sender As Object, ByVal e As ICSharpCode.TextEditor.Document.DocumentEventArgs)

    End Sub


    Public Sub HighlightKeyword(ByVal sKeyword As String)


    End Sub

    ''' <summary>
    ''' The initial True only sets the field; the menu is attached or detached only when the
    ''' property setter runs.
    ''' </summary>
    Private prp_ShowContexMenu As Boolean = True
    Public Property ShowContexMenu() As Boolean
        Get
            Return prp_ShowContexMenu
        End Get
        Set(ByVal bNewval As Boolean)
            prp_ShowContexMenu = bNewval
            If bNewval Then
                SQLText.ContextMenuStrip = cSQLMenu
            Else
                SQLText.ContextMenuStrip = Nothing
            End If
        End Set
    End Property


    ''' <summary>
    ''' Returns the AppAddOns folder under the application directory, with a trailing backslash, and
    ''' creates the folder if it is absent. If either syntax file is missing, both are downloaded
    ''' from a fixed web address, and the .txt file is saved under the .xshd name. Any failure is
    ''' reported, and the path is still returned, so later loading may find no definitions.
    ''' </summary>
    Private Function GetSyntaxFilesFolder() As String
        Dim sFolder As String
        sFolder = My.Application.Info.DirectoryPath & "\AppAddOns\"
        Try
            If Not FileIO.FileSystem.DirectoryExists(sFolder) Then
                FileIO.FileSystem.CreateDirectory(sFolder)
            End If
            If Not FileIO.FileSystem.FileExists(sFolder & "SyntaxModes.xml") Or Not FileIO.FileSystem.FileExists(sFolder & "OSQL.xshd") Then
                Using wbThing As New System.Net.WebClient

                    wbThing.DownloadFile("http://addons.example/AppAddOns/SyntaxModes.xml", My.Application.Info.DirectoryPath & "\AppAddOns\SyntaxModes.xml")
                    wbThing.DownloadFile("http://addons.example/AppAddOns/OSQL.txt", My.Application.Info.DirectoryPath & "\AppAddOns\OSQL.xshd")
                End Using

            End If
        Catch ex As Exception
            ReportError(ex)
        End Try
        Return sFolder
    End Function

    ''' <summary>
    ''' Runs from the Load handler, not the constructor. It registers every syntax definition found
    ''' in the add-ons folder with the shared highlighting manager before asking it for the "SQL"
    ''' highlighter. Because it does that lookup only after registration, changing this order would
    ''' look the highlighter up before any definitions are loaded.
    ''' </summary>
    Private Sub InitTextBox()
        Dim hlm As Document.HighlightingManager
        Dim fsp As Document.FileSyntaxModeProvider
        Dim sSyntaxPath As String
        Try
            sSyntaxPath = GetSyntaxFilesFolder()

            'create an instance of the FileSyntaxModeProvider, which will read .xml-Files from the directory
            '  and create a HighlightingDefinition for each one.
            fsp = New Document.FileSyntaxModeProvider(sSyntaxPath)

            'Get the instance of the HighlightingManager and tell it about the new provider
            hlm = Document.HighlightingManager.Manager
            hlm.AddSyntaxModeFileProvider(fsp)
            'apply the def you want after adding it
            SQLText.Document.HighlightingStrategy = hlm.FindHighlighter("SQL")

            With SQLText
                .Font = New Font("Courier New", 9, FontStyle.Regular)
                .ShowEOLMarkers = False
                .ShowInvalidLines = False
                .ShowSpaces = False
                .ShowTabs = False
                .ShowLineNumbers = False
                .TextEditorProperties.CutCopyWholeLine = True
                .AutoScroll = True

            End With
            AddHandler SQLText.ActiveTextAreaControl.Document.DocumentChanged, AddressOf DocumentEventHandler

        Catch ex As Exception
            ReportError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Changes the font size by JumpSize points (negated when zooming out). With animation, the
    ''' size is stepped in tenths of the jump. For example, from 9 zooming in: step 0.1, target 10,
    ''' sizes 9, 9.1, ... up to 10. Zooming out: step -0.1, target 8.
    ''' </summary>
    Private Sub DoZoom(ByVal bIn As Boolean, _
                       Optional ByVal bAnimate As Boolean = True, _
                       Optional ByVal JumpSize As Single = 1)

        Dim fPart As Single
        Dim fCurFont As Single = SQLText.Font.Size
        Dim fStep As Single = 0

        If bIn = False Then JumpSize = JumpSize * -1
        fStep = JumpSize / 10
        fCurFont = fCurFont + JumpSize
        ' A target of 0 or less, or 200 or more, is undone, so the size stays the same. For
        ' example, at size 1 zooming out gives 0, which reverts to 1.
        If fCurFont <= 0 Or fCurFont >= 200 Then
            fCurFont = fCurFont - JumpSize
        End If
        If bAnimate Then
            For fPart = SQLText.Font.Size To fCurFont Step fStep
                SQLText.Font = New Font(SQLText.Font.Name, _
                fPart, SQLText.Font.Style, SQLText.Font.Unit)
            Next
            ' The float steps can stop short of the target, so the last size is set exactly.
            SQLText.Font = New Font(SQLText.Font.Name, fCurFont, SQLText.Font.Style, SQLText.Font.Unit)
        Else
            SQLText.Font = New Font(SQLText.Font.Name, _
            fCurFont, SQLText.Font.Style, SQLText.Font.Unit)
        End If
    End Sub
    ''' <summary>
    ''' The Do* helpers route each menu action to the editor's own clipboard handler, so every
    ''' action works on the active text area's selection.
    ''' </summary>
    Private Sub DoCopy(ByVal sender As Object, ByVal e As EventArgs)
        SQLText.ActiveTextAreaControl.TextArea.ClipboardHandler.Copy(sender, e)
    End Sub

    Private Sub DoCut(ByVal sender As Object, ByVal e As EventArgs)
        SQLText.ActiveTextAreaControl.TextArea.ClipboardHandler.Cut(sender, e)
    End Sub

    Private Sub DoDelete(ByVal sender As Object, ByVal e As EventArgs)
        SQLText.ActiveTextAreaControl.TextArea.ClipboardHandler.Delete(sender, e)
    End Sub

    Private Sub DoPaste(ByVal sender As Object, ByVal e As EventArgs)
        SQLText.ActiveTextAreaControl.TextArea.ClipboardHandler.Paste(sender, e)

    End Sub
    Private Sub DoSelectAll(ByVal sender As Object, ByVal e As EventArgs)
        SQLText.ActiveTextAreaControl.TextArea.ClipboardHandler.SelectAll(sender, e)
    End Sub

#Region "Handle Events"
    Public Sub DLSQLEditor_KeyDown(ByVal sender As Object, _
                                  ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, SQLText.KeyDown

        ' = binds tighter than And, so this reads as Control held and the key being F11; F12 zooms
        ' out the same way.
        If e.Control And e.KeyCode = Keys.F11 Then
            DoZoom(True)
        End If
        If e.Control And e.KeyCode = Keys.F12 Then
            DoZoom(False)
        End If

    End Sub
    Private Sub DLSQLEditor_Load(ByVal sender As Object, _
                         ByVal e As System.EventArgs) Handles Me.Load
        Try
            InitTextBox()
            ' Errors here are caught and reported, so a missing parent form does not stop the
            ' control from loading.
            Me.ParentForm.KeyPreview = True
        Catch ex As Exception
            ReportError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' A failure in InitializeComponent is reported rather than thrown, so construction finishes
    ''' even with a partly built designer layout.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Try
            InitializeComponent()
        Catch ex As Exception
            ReportError(ex)
        End Try

        ' Add any initialization after the InitializeComponent() call.


    End Sub

    Private Sub CopyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DoCopy(sender, e)
    End Sub

    Private Sub CutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DoCut(sender, e)
    End Sub

    Private Sub PasteToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DoPaste(sender, e)
    End Sub

    Private Sub SelectAllToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DoSelectAll(sender, e)
    End Sub

    Private Sub mnuCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCut.Click
        DoCut(sender, e)
    End Sub

    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        DoCopy(sender, e)
    End Sub

    Private Sub mnuPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPaste.Click
        DoPaste(sender, e)
    End Sub

    Private Sub mnuSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click
        DoSelectAll(sender, e)
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        DoDelete(sender, e)
    End Sub

    Private Sub mnuZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomIn.Click
        DoZoom(True)
    End Sub

    Private Sub mnuZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomOut.Click
        DoZoom(False)
    End Sub


    ''' <summary>
    ''' This zooms only while the menu option is checked. A positive wheel delta zooms in; any other
    ''' delta, including 0, zooms out.
    ''' </summary>
    Private Sub SQLText_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SQLText.MouseWheel
        If mnuZoomOnMouseScroll.Checked Then
            If e.Delta > 0 Then
                DoZoom(True)
            Else
                DoZoom(False)
            End If
        End If
    End Sub

    Private Sub mnuZoomOnMouseScroll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomOnMouseScroll.Click
        mnuZoomOnMouseScroll.Checked = Not (mnuZoomOnMouseScroll.Checked)
    End Sub


#End Region
    ''' <summary>
    ''' Returns 1 when a match is found, else 0. Unless the file's compare option changes it, InStr
    ''' matches case exactly.
    ''' </summary>
    Private Function _SearchText(ByVal sText As String) As Integer
        Dim iFound As Integer
        Dim iPos As Integer = 0
        iFound = 0
        Dim sAllText As String
        With SQLText
            sAllText = .Document.TextContent
            ' The search starts at the caret, so each Next moves on to the following match; after the
            ' last one it starts again from the top.
            iPos = InStr(.ActiveTextAreaControl.TextArea.Caret.Offset + 1, sAllText, sText)
            If iPos = 0 Then
                iPos = InStr(sAllText, sText)
            End If
            If iPos > 0 Then
                iFound = iFound + 1
                ' Show the match: put the caret after it and select the found text (InStr counts
                ' from 1).
                .ActiveTextAreaControl.TextArea.Caret.Position = .Document.OffsetToPosition(iPos - 1 + Len(sText))
                .ActiveTextAreaControl.SelectionManager.SetSelection(.Document.OffsetToPosition(iPos - 1), .Document.OffsetToPosition(iPos - 1 + Len(sText)))
            End If
        End With
        Return iFound
    End Function

    Private Sub btnNavNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNavNext.Click
        ' An empty search string is not passed on, because InStr would report a match of length
        ' zero at the start position.
        If txtSearch.Text <> "" Then
            _SearchText(txtSearch.Text)
        End If
    End Sub

    Private Sub DoEditAction(ByVal txtControl As ICSharpCode.TextEditor.TextEditorControl, _
                             ByVal action As ICSharpCode.TextEditor.Actions.IEditAction)
        txtControl.BeginUpdate()
        Dim txtArea As ICSharpCode.TextEditor.TextArea = txtControl.ActiveTextAreaControl.TextArea
        action.Execute(txtArea)
        txtControl.EndUpdate()
        txtArea.Caret.UpdateCaretPosition()
    End Sub

End Class
