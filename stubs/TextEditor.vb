' Stand-in for the ICSharpCode.TextEditor control (SharpDevelop's TextEditor), which no package registry serves:
' TextEditorControl wraps a multiline TextBox and offers the members ClipTable's DLSQLEditor calls (Document,
' ActiveTextAreaControl with TextArea, ClipboardHandler, Caret and selection, display options kept, no colouring).
Imports Doc = ICSharpCode.TextEditor.Document

Namespace ICSharpCode.TextEditor

    Public Class TextEditorControl
        Inherits UserControl

        Private ReadOnly _box As TextBox
        Private ReadOnly _document As Doc.TextDocument
        Private ReadOnly _areaControl As TextAreaControl
        Private ReadOnly _properties As New DefaultTextEditorProperties()

        Public Sub New()
            _box = New TextBox()
            _box.Multiline = True
            _box.AcceptsReturn = True
            _box.AcceptsTab = True
            _box.WordWrap = False
            _box.ScrollBars = ScrollBars.Both
            _box.HideSelection = False
            _box.MaxLength = 0
            _box.Dock = DockStyle.Fill
            _box.BorderStyle = BorderStyle.None
            Controls.Add(_box)
            _document = New Doc.TextDocument(_box)
            _areaControl = New TextAreaControl(_properties, _box, _document)
            AddHandler _box.TextChanged, AddressOf BoxTextChanged
            AddHandler _box.KeyDown, AddressOf BoxKeyDown
            AddHandler _box.DragEnter, AddressOf BoxDragEnter
            AddHandler _box.DragDrop, AddressOf BoxDragDrop
        End Sub

        Public Overrides Property Text() As String
            Get
                Return _box.Text
            End Get
            Set(ByVal value As String)
                _box.Text = value
            End Set
        End Property

        Public ReadOnly Property Document() As Doc.TextDocument
            Get
                Return _document
            End Get
        End Property

        Public ReadOnly Property ActiveTextAreaControl() As TextAreaControl
            Get
                Return _areaControl
            End Get
        End Property

        Public ReadOnly Property TextEditorProperties() As DefaultTextEditorProperties
            Get
                Return _properties
            End Get
        End Property

        Public Property IsReadOnly() As Boolean
            Get
                Return _box.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                _box.ReadOnly = value
                ' Keep the editor's normal look when read-only (the text stays selectable and copyable).
                _box.BackColor = SystemColors.Window
            End Set
        End Property

        ' Display options: kept, not drawn (the TextBox shows plain text).
        Public Property ShowSpaces() As Boolean
        Public Property ShowTabs() As Boolean
        Public Property ShowEOLMarkers() As Boolean
        Public Property ShowInvalidLines() As Boolean
        Public Property ShowLineNumbers() As Boolean
        Public Property VRulerRow() As Integer

        ''' <summary>Names the highlighting wanted; the stand-in colours nothing.</summary>
        Public Sub SetHighlighting(ByVal name As String)
            _document.HighlightingStrategy = Doc.HighlightingManager.Manager.FindHighlighter(name)
        End Sub

        Public Overrides Property AllowDrop() As Boolean
            Get
                Return MyBase.AllowDrop
            End Get
            Set(ByVal value As Boolean)
                MyBase.AllowDrop = value
                _box.AllowDrop = value
            End Set
        End Property

        ''' <summary>The menu shown on right-click; Mono's TextBox brings its own menu, which would be shown instead.</summary>
        Public Overrides Property ContextMenuStrip() As ContextMenuStrip
            Get
                Return MyBase.ContextMenuStrip
            End Get
            Set(ByVal value As ContextMenuStrip)
                MyBase.ContextMenuStrip = value
                _box.ContextMenu = Nothing
                _box.ContextMenuStrip = value
            End Set
        End Property

        Public Sub BeginUpdate()
            _box.SuspendLayout()
        End Sub

        Public Sub EndUpdate()
            _box.ResumeLayout()
        End Sub

        Private Sub BoxTextChanged(ByVal sender As Object, ByVal e As EventArgs)
            _document.RaiseDocumentChanged()
        End Sub

        ' Keys reach the inner box; raise them on the control so that Handles SQLText.KeyDown works.
        ' (Mono passes the mouse wheel up to the control by itself.)
        Private Sub BoxKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            OnKeyDown(e)
        End Sub

        Private Sub BoxDragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
            If Not _box.ReadOnly AndAlso e.Data.GetDataPresent(DataFormats.Text) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        End Sub

        Private Sub BoxDragDrop(ByVal sender As Object, ByVal e As DragEventArgs)
            If Not _box.ReadOnly AndAlso e.Data.GetDataPresent(DataFormats.Text) Then
                _box.SelectedText = CStr(e.Data.GetData(DataFormats.Text))
            End If
        End Sub

    End Class

    Public Class DefaultTextEditorProperties
        ''' <summary>When True, Copy and Cut with nothing selected take the whole caret line.</summary>
        Public Property CutCopyWholeLine() As Boolean = True
    End Class

    Public Class TextAreaControl
        Private ReadOnly _document As Doc.TextDocument
        Private ReadOnly _textArea As TextArea
        Private ReadOnly _selection As SelectionManager

        Friend Sub New(ByVal properties As DefaultTextEditorProperties, ByVal box As TextBox, ByVal document As Doc.TextDocument)
            _document = document
            _textArea = New TextArea(properties, box)
            _selection = New SelectionManager(box)
        End Sub

        Public ReadOnly Property Document() As Doc.TextDocument
            Get
                Return _document
            End Get
        End Property

        Public ReadOnly Property TextArea() As TextArea
            Get
                Return _textArea
            End Get
        End Property

        Public ReadOnly Property SelectionManager() As SelectionManager
            Get
                Return _selection
            End Get
        End Property
    End Class

    ''' <summary>A place in the text: column and line, both from 0.</summary>
    Public Structure TextLocation
        Public Column As Integer
        Public Line As Integer

        Public Sub New(ByVal column As Integer, ByVal line As Integer)
            Me.Column = column
            Me.Line = line
        End Sub
    End Structure

    ''' <summary>Selects the text between two places and scrolls it into view.</summary>
    Public Class SelectionManager
        Private ReadOnly _box As TextBox

        Friend Sub New(ByVal box As TextBox)
            _box = box
        End Sub

        Public Sub SetSelection(ByVal startPosition As TextLocation, ByVal endPosition As TextLocation)
            Dim first As Integer = _box.GetFirstCharIndexFromLine(startPosition.Line) + startPosition.Column
            Dim last As Integer = _box.GetFirstCharIndexFromLine(endPosition.Line) + endPosition.Column
            _box.Select(first, last - first)
            _box.ScrollToCaret()
        End Sub
    End Class

    Public Class TextArea
        Private ReadOnly _clipboard As TextAreaClipboardHandler
        Private ReadOnly _caret As Caret

        Friend Sub New(ByVal properties As DefaultTextEditorProperties, ByVal box As TextBox)
            _clipboard = New TextAreaClipboardHandler(properties, box)
            _caret = New Caret(box)
        End Sub

        Public ReadOnly Property ClipboardHandler() As TextAreaClipboardHandler
            Get
                Return _clipboard
            End Get
        End Property

        Public ReadOnly Property Caret() As Caret
            Get
                Return _caret
            End Get
        End Property
    End Class

    ''' <summary>Copy, cut, paste, delete and select-all on the editor's text, with the (sender, e) handler form.</summary>
    Public Class TextAreaClipboardHandler
        Private ReadOnly _properties As DefaultTextEditorProperties
        Private ReadOnly _box As TextBox

        Friend Sub New(ByVal properties As DefaultTextEditorProperties, ByVal box As TextBox)
            _properties = properties
            _box = box
        End Sub

        ''' <summary>Start and length of what Copy/Cut take: the selection, or the caret line (with its line break).</summary>
        Private Function CopyRange(ByRef start As Integer, ByRef length As Integer) As Boolean
            ' SelectedText rather than SelectionLength: Mono's TextBox reports a wrong length after SelectAll.
            Dim selected As Integer = _box.SelectedText.Length
            If selected > 0 Then
                start = _box.SelectionStart
                length = selected
                Return True
            End If
            If Not _properties.CutCopyWholeLine OrElse _box.TextLength = 0 Then
                Return False
            End If
            Dim text As String = _box.Text
            Dim caret As Integer = Math.Min(_box.SelectionStart, text.Length)
            Dim lineStart As Integer = 0
            If caret > 0 Then
                lineStart = text.LastIndexOf(ControlChars.Lf, caret - 1) + 1
            End If
            Dim lineEnd As Integer = text.IndexOf(ControlChars.Lf, caret)
            If lineEnd < 0 Then
                lineEnd = text.Length
            Else
                lineEnd = lineEnd + 1
            End If
            start = lineStart
            length = lineEnd - lineStart
            Return length > 0
        End Function

        Public Sub Copy(ByVal sender As Object, ByVal e As EventArgs)
            Dim start As Integer
            Dim length As Integer
            If CopyRange(start, length) Then
                Clipboard.SetText(_box.Text.Substring(start, length))
            End If
        End Sub

        Public Sub Cut(ByVal sender As Object, ByVal e As EventArgs)
            Dim start As Integer
            Dim length As Integer
            If Not _box.ReadOnly AndAlso CopyRange(start, length) Then
                Clipboard.SetText(_box.Text.Substring(start, length))
                _box.Select(start, length)
                _box.SelectedText = ""
            End If
        End Sub

        Public Sub Paste(ByVal sender As Object, ByVal e As EventArgs)
            If Not _box.ReadOnly AndAlso Clipboard.ContainsText() Then
                _box.SelectedText = Clipboard.GetText()
            End If
        End Sub

        Public Sub Delete(ByVal sender As Object, ByVal e As EventArgs)
            If _box.ReadOnly Then
                Return
            End If
            If _box.SelectedText.Length > 0 Then
                _box.SelectedText = ""
            ElseIf _box.SelectionStart < _box.TextLength Then
                ' Nothing selected: delete the character after the caret (a CR LF pair counts as one).
                Dim start As Integer = _box.SelectionStart
                Dim n As Integer = 1
                If _box.Text.Substring(start).StartsWith(ControlChars.CrLf) Then
                    n = 2
                End If
                _box.Select(start, n)
                _box.SelectedText = ""
            End If
        End Sub

        Public Sub SelectAll(ByVal sender As Object, ByVal e As EventArgs)
            _box.Focus()
            _box.SelectAll()
        End Sub
    End Class

    ''' <summary>The insertion point of the editor's text box.</summary>
    Public Class Caret
        Private ReadOnly _box As TextBox

        Friend Sub New(ByVal box As TextBox)
            _box = box
        End Sub

        ''' <summary>Where the caret stands, counted in characters from the start of the text.</summary>
        Public ReadOnly Property Offset() As Integer
            Get
                Return _box.SelectionStart + _box.SelectionLength
            End Get
        End Property

        ''' <summary>Puts the caret at a column of a line, with nothing selected.</summary>
        Public WriteOnly Property Position() As TextLocation
            Set(ByVal value As TextLocation)
                _box.Select(_box.GetFirstCharIndexFromLine(value.Line) + value.Column, 0)
            End Set
        End Property

        ''' <summary>Scrolls the text box so that the caret is visible.</summary>
        Public Sub UpdateCaretPosition()
            _box.ScrollToCaret()
        End Sub
    End Class

End Namespace

Namespace ICSharpCode.TextEditor.Actions

    ''' <summary>An editing command run against the text area (DLSQLEditor.DoEditAction calls Execute).</summary>
    Public Interface IEditAction
        Sub Execute(ByVal textArea As ICSharpCode.TextEditor.TextArea)
    End Interface

End Namespace

Namespace ICSharpCode.TextEditor.Document

    Public Delegate Sub DocumentEventHandler(ByVal sender As Object, ByVal e As DocumentEventArgs)

    Public Class DocumentEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>The editor's text as a document: TextContent, places, HighlightingStrategy, DocumentChanged.</summary>
    Public Class TextDocument
        Private ReadOnly _box As TextBox

        Public Event DocumentChanged As DocumentEventHandler

        Friend Sub New(ByVal box As TextBox)
            _box = box
        End Sub

        Public ReadOnly Property TextContent() As String
            Get
                Return _box.Text
            End Get
        End Property

        ''' <summary>Kept for callers; the stand-in does not colour text.</summary>
        Public Property HighlightingStrategy() As IHighlightingStrategy

        Public Function OffsetToPosition(ByVal offset As Integer) As TextLocation
            Dim line As Integer = _box.GetLineFromCharIndex(offset)
            Return New TextLocation(offset - _box.GetFirstCharIndexFromLine(line), line)
        End Function

        Friend Sub RaiseDocumentChanged()
            RaiseEvent DocumentChanged(Me, New DocumentEventArgs())
        End Sub
    End Class

    Public Interface IHighlightingStrategy
    End Interface

    Public Interface ISyntaxModeFileProvider
    End Interface

    ''' <summary>Names a folder of syntax-mode files; the stand-in reads none.</summary>
    Public Class FileSyntaxModeProvider
        Implements ISyntaxModeFileProvider

        Public Sub New(ByVal syntaxModeDirectory As String)
        End Sub
    End Class

    ''' <summary>Takes syntax-mode providers and hands out highlightings; the stand-in has none (plain text).</summary>
    Public Class HighlightingManager
        Private Shared ReadOnly _manager As New HighlightingManager()

        Public Shared ReadOnly Property Manager() As HighlightingManager
            Get
                Return _manager
            End Get
        End Property

        Public Sub AddSyntaxModeFileProvider(ByVal syntaxModeFileProvider As ISyntaxModeFileProvider)
        End Sub

        Public Function FindHighlighter(ByVal name As String) As IHighlightingStrategy
            Return Nothing
        End Function
    End Class

End Namespace
