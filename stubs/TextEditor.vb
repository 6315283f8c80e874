' Stand-in for the ICSharpCode.TextEditor control (SharpDevelop's TextEditor), which no package registry serves:
' TextEditorControl wraps a multiline TextBox and offers the members ClipTable's DLSQLEditor calls (Document,
' ActiveTextAreaControl.TextArea with ClipboardHandler and Caret, display options, highlighting set-up kept as data).
Imports System.ComponentModel
Imports Doc = ICSharpCode.TextEditor.Document

Namespace ICSharpCode.TextEditor

    Public Class TextEditorControl
        Inherits UserControl

        Private ReadOnly _box As TextBox
        Private ReadOnly _document As Doc.TextDocument
        Private ReadOnly _areaControl As TextAreaControl
        Private ReadOnly _properties As New DefaultTextEditorProperties()
        Private _updateLevel As Integer
        Private _highlighting As String = ""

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
            _areaControl = New TextAreaControl(Me, _box, _document)
            AddHandler _box.TextChanged, AddressOf BoxTextChanged
            AddHandler _box.KeyDown, AddressOf BoxKeyDown
            AddHandler _box.KeyUp, AddressOf BoxKeyUp
            AddHandler _box.MouseWheel, AddressOf BoxMouseWheel
            AddHandler _box.DragEnter, AddressOf BoxDragEnter
            AddHandler _box.DragDrop, AddressOf BoxDragDrop
        End Sub

        <Browsable(True), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
        Public Overrides Property Text() As String
            Get
                Return _box.Text
            End Get
            Set(ByVal value As String)
                _box.Text = If(value, "")
            End Set
        End Property

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property Document() As Doc.TextDocument
            Get
                Return _document
            End Get
        End Property

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property ActiveTextAreaControl() As TextAreaControl
            Get
                Return _areaControl
            End Get
        End Property

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public ReadOnly Property TextEditorProperties() As DefaultTextEditorProperties
            Get
                Return _properties
            End Get
        End Property

        <DefaultValue(False)>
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
            Get
                Return _properties.ShowSpaces
            End Get
            Set(ByVal value As Boolean)
                _properties.ShowSpaces = value
            End Set
        End Property

        Public Property ShowTabs() As Boolean
            Get
                Return _properties.ShowTabs
            End Get
            Set(ByVal value As Boolean)
                _properties.ShowTabs = value
            End Set
        End Property

        Public Property ShowEOLMarkers() As Boolean
            Get
                Return _properties.ShowEOLMarkers
            End Get
            Set(ByVal value As Boolean)
                _properties.ShowEOLMarkers = value
            End Set
        End Property

        Public Property ShowInvalidLines() As Boolean
            Get
                Return _properties.ShowInvalidLines
            End Get
            Set(ByVal value As Boolean)
                _properties.ShowInvalidLines = value
            End Set
        End Property

        Public Property ShowLineNumbers() As Boolean
            Get
                Return _properties.ShowLineNumbers
            End Get
            Set(ByVal value As Boolean)
                _properties.ShowLineNumbers = value
            End Set
        End Property

        Public Property VRulerRow() As Integer
            Get
                Return _properties.VerticalRulerRow
            End Get
            Set(ByVal value As Integer)
                _properties.VerticalRulerRow = value
            End Set
        End Property

        ''' <summary>Keeps the name of the highlighting wanted; no colouring is done.</summary>
        Public Sub SetHighlighting(ByVal name As String)
            _highlighting = If(name, "")
            _document.HighlightingStrategy = Doc.HighlightingManager.Manager.FindHighlighter(_highlighting)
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

        Public Overrides Property ContextMenuStrip() As ContextMenuStrip
            Get
                Return MyBase.ContextMenuStrip
            End Get
            Set(ByVal value As ContextMenuStrip)
                MyBase.ContextMenuStrip = value
                _box.ContextMenuStrip = value
            End Set
        End Property

        Public Sub BeginUpdate()
            _updateLevel += 1
            If _updateLevel = 1 Then _box.SuspendLayout()
        End Sub

        Public Sub EndUpdate()
            If _updateLevel = 0 Then Return
            _updateLevel -= 1
            If _updateLevel = 0 Then
                _box.ResumeLayout()
                _box.Invalidate()
            End If
        End Sub

        <Browsable(False)>
        Public ReadOnly Property IsInUpdate() As Boolean
            Get
                Return _updateLevel > 0
            End Get
        End Property

        Private Sub BoxTextChanged(ByVal sender As Object, ByVal e As EventArgs)
            OnTextChanged(e)
            _document.RaiseDocumentChanged()
        End Sub

        ' Keys and the wheel reach the inner box; raise them on the control so that Handles SQLText.KeyDown works.
        Private Sub BoxKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            OnKeyDown(e)
        End Sub

        Private Sub BoxKeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
            OnKeyUp(e)
        End Sub

        Private Sub BoxMouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs)
            OnMouseWheel(e)
        End Sub

        Private Sub BoxDragEnter(ByVal sender As Object, ByVal e As DragEventArgs)
            If Not _box.ReadOnly AndAlso e.Data IsNot Nothing AndAlso e.Data.GetDataPresent(DataFormats.Text) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
            OnDragEnter(e)
        End Sub

        Private Sub BoxDragDrop(ByVal sender As Object, ByVal e As DragEventArgs)
            If Not _box.ReadOnly AndAlso e.Data IsNot Nothing AndAlso e.Data.GetDataPresent(DataFormats.Text) Then
                _box.SelectedText = CStr(e.Data.GetData(DataFormats.Text))
            End If
            OnDragDrop(e)
        End Sub

    End Class

    ''' <summary>Options holder (the part DLSQLEditor sets: CutCopyWholeLine; the display flags are kept here too).</summary>
    Public Class DefaultTextEditorProperties
        ''' <summary>When True, Copy and Cut with nothing selected take the whole caret line.</summary>
        Public Property CutCopyWholeLine() As Boolean = True
        Public Property ShowSpaces() As Boolean
        Public Property ShowTabs() As Boolean
        Public Property ShowEOLMarkers() As Boolean
        Public Property ShowInvalidLines() As Boolean
        Public Property ShowLineNumbers() As Boolean = True
        Public Property VerticalRulerRow() As Integer = 80
    End Class

    Public Class TextAreaControl
        Private ReadOnly _document As Doc.TextDocument
        Private ReadOnly _textArea As TextArea

        Friend Sub New(ByVal owner As TextEditorControl, ByVal box As TextBox, ByVal document As Doc.TextDocument)
            _document = document
            _textArea = New TextArea(owner, box, document)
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

        Public ReadOnly Property Caret() As Caret
            Get
                Return _textArea.Caret
            End Get
        End Property

        Public ReadOnly Property SelectionManager() As SelectionManager
            Get
                Return New SelectionManager(_document)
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

    ''' <summary>Selects a range of the text box between two places.</summary>
    Public Class SelectionManager
        Private ReadOnly _document As Doc.TextDocument

        Friend Sub New(ByVal document As Doc.TextDocument)
            _document = document
        End Sub

        Public Sub SetSelection(ByVal startPosition As TextLocation, ByVal endPosition As TextLocation)
            Dim first As Integer = _document.PositionToOffset(startPosition)
            _document.Box.Select(first, _document.PositionToOffset(endPosition) - first)
        End Sub

        Public ReadOnly Property SelectedText() As String
            Get
                Return _document.Box.SelectedText
            End Get
        End Property
    End Class

    Public Class TextArea
        Private ReadOnly _owner As TextEditorControl
        Private ReadOnly _box As TextBox
        Private ReadOnly _document As Doc.TextDocument
        Private ReadOnly _clipboard As TextAreaClipboardHandler
        Private ReadOnly _caret As Caret

        Friend Sub New(ByVal owner As TextEditorControl, ByVal box As TextBox, ByVal document As Doc.TextDocument)
            _owner = owner
            _box = box
            _document = document
            _clipboard = New TextAreaClipboardHandler(owner, box)
            _caret = New Caret(box)
        End Sub

        Public ReadOnly Property MotherTextEditorControl() As TextEditorControl
            Get
                Return _owner
            End Get
        End Property

        Public ReadOnly Property Document() As Doc.TextDocument
            Get
                Return _document
            End Get
        End Property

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

        Public ReadOnly Property SelectedText() As String
            Get
                Return _box.SelectedText
            End Get
        End Property
    End Class

    ''' <summary>Copy, cut, paste, delete and select-all on the editor's text, with the (sender, e) handler form.</summary>
    Public Class TextAreaClipboardHandler
        Private ReadOnly _owner As TextEditorControl
        Private ReadOnly _box As TextBox

        Friend Sub New(ByVal owner As TextEditorControl, ByVal box As TextBox)
            _owner = owner
            _box = box
        End Sub

        Public ReadOnly Property EnabledCopy() As Boolean
            Get
                Return _box.SelectedText.Length > 0 OrElse (_owner.TextEditorProperties.CutCopyWholeLine AndAlso _box.TextLength > 0)
            End Get
        End Property

        Public ReadOnly Property EnabledCut() As Boolean
            Get
                Return EnabledCopy AndAlso Not _box.ReadOnly
            End Get
        End Property

        Public ReadOnly Property EnabledPaste() As Boolean
            Get
                Return Not _box.ReadOnly AndAlso Clipboard.ContainsText()
            End Get
        End Property

        ''' <summary>Start and length of what Copy/Cut take: the selection, or the caret line (with its line break).</summary>
        Private Function CopyRange(ByRef start As Integer, ByRef length As Integer) As Boolean
            ' SelectedText rather than SelectionLength: Mono's TextBox reports a wrong length after SelectAll.
            Dim selected As Integer = _box.SelectedText.Length
            If selected > 0 Then
                start = _box.SelectionStart
                length = selected
                Return True
            End If
            If Not _owner.TextEditorProperties.CutCopyWholeLine OrElse _box.TextLength = 0 Then Return False
            Dim text As String = _box.Text
            Dim caret As Integer = Math.Min(_box.SelectionStart, text.Length)
            Dim lineStart As Integer = If(caret = 0, 0, text.LastIndexOf(ControlChars.Lf, caret - 1) + 1)
            Dim lineEnd As Integer = text.IndexOf(ControlChars.Lf, caret)
            lineEnd = If(lineEnd < 0, text.Length, lineEnd + 1)
            start = lineStart
            length = lineEnd - lineStart
            Return length > 0
        End Function

        Public Sub Copy(ByVal sender As Object, ByVal e As EventArgs)
            Dim start, length As Integer
            If CopyRange(start, length) Then Clipboard.SetText(_box.Text.Substring(start, length))
        End Sub

        Public Sub Cut(ByVal sender As Object, ByVal e As EventArgs)
            If _box.ReadOnly Then Return
            Dim start, length As Integer
            If CopyRange(start, length) Then
                Clipboard.SetText(_box.Text.Substring(start, length))
                _box.Select(start, length)
                _box.SelectedText = ""
            End If
        End Sub

        Public Sub Paste(ByVal sender As Object, ByVal e As EventArgs)
            If _box.ReadOnly OrElse Not Clipboard.ContainsText() Then Return
            _box.SelectedText = Clipboard.GetText()
        End Sub

        Public Sub Delete(ByVal sender As Object, ByVal e As EventArgs)
            If _box.ReadOnly Then Return
            If _box.SelectedText.Length > 0 Then
                _box.SelectedText = ""
            ElseIf _box.SelectionStart < _box.TextLength Then
                ' Nothing selected: delete the character after the caret (a CR LF pair counts as one).
                Dim start As Integer = _box.SelectionStart
                Dim n As Integer = If(_box.Text.Substring(start).StartsWith(ControlChars.CrLf), 2, 1)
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

        ''' <summary>Character offset of the caret in the whole text.</summary>
        Public Property Offset() As Integer
            Get
                Return _box.SelectionStart
            End Get
            Set(ByVal value As Integer)
                _box.Select(Math.Max(0, Math.Min(value, _box.TextLength)), 0)
            End Set
        End Property

        ''' <summary>Zero-based line of the caret.</summary>
        Public ReadOnly Property Line() As Integer
            Get
                Return _box.GetLineFromCharIndex(_box.SelectionStart)
            End Get
        End Property

        ''' <summary>Zero-based column of the caret in its line.</summary>
        Public ReadOnly Property Column() As Integer
            Get
                Return _box.SelectionStart - _box.GetFirstCharIndexFromLine(Line)
            End Get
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

        Private ReadOnly _document As TextDocument

        Public Sub New(ByVal document As TextDocument)
            _document = document
        End Sub

        Public ReadOnly Property Document() As TextDocument
            Get
                Return _document
            End Get
        End Property
    End Class

    ''' <summary>The editor's text as a document: TextContent, TextLength, HighlightingStrategy, DocumentChanged.</summary>
    Public Class TextDocument
        Private ReadOnly _box As TextBox
        Private _strategy As IHighlightingStrategy

        Public Event DocumentChanged As DocumentEventHandler

        Friend Sub New(ByVal box As TextBox)
            _box = box
        End Sub

        Public Property TextContent() As String
            Get
                Return _box.Text
            End Get
            Set(ByVal value As String)
                _box.Text = If(value, "")
            End Set
        End Property

        Public ReadOnly Property TextLength() As Integer
            Get
                Return _box.TextLength
            End Get
        End Property

        Public ReadOnly Property [ReadOnly]() As Boolean
            Get
                Return _box.ReadOnly
            End Get
        End Property

        ''' <summary>Kept for callers; the stand-in does not colour text.</summary>
        Public Property HighlightingStrategy() As IHighlightingStrategy
            Get
                Return _strategy
            End Get
            Set(ByVal value As IHighlightingStrategy)
                _strategy = value
            End Set
        End Property

        Friend ReadOnly Property Box() As TextBox
            Get
                Return _box
            End Get
        End Property

        Public Function OffsetToPosition(ByVal offset As Integer) As TextLocation
            Dim line As Integer = _box.GetLineFromCharIndex(offset)
            Return New TextLocation(offset - _box.GetFirstCharIndexFromLine(line), line)
        End Function

        Public Function PositionToOffset(ByVal p As TextLocation) As Integer
            Return _box.GetFirstCharIndexFromLine(p.Line) + p.Column
        End Function

        Friend Sub RaiseDocumentChanged()
            RaiseEvent DocumentChanged(Me, New DocumentEventArgs(Me))
        End Sub
    End Class

    Public Interface IHighlightingStrategy
        ReadOnly Property Name() As String
    End Interface

    ''' <summary>A named highlighting with no colouring rules.</summary>
    Public Class DefaultHighlightingStrategy
        Implements IHighlightingStrategy

        Private ReadOnly _name As String

        Public Sub New(ByVal name As String)
            _name = If(name, "Default")
        End Sub

        Public ReadOnly Property Name() As String Implements IHighlightingStrategy.Name
            Get
                Return _name
            End Get
        End Property
    End Class

    Public Interface ISyntaxModeFileProvider
    End Interface

    ''' <summary>Names a folder of syntax-mode files; kept, not read.</summary>
    Public Class FileSyntaxModeProvider
        Implements ISyntaxModeFileProvider

        Private ReadOnly _directory As String

        Public Sub New(ByVal syntaxModeDirectory As String)
            _directory = syntaxModeDirectory
        End Sub

        Public ReadOnly Property Directory() As String
            Get
                Return _directory
            End Get
        End Property
    End Class

    ''' <summary>Keeps the providers it is given and hands out named strategies.</summary>
    Public Class HighlightingManager
        Private Shared ReadOnly _manager As New HighlightingManager()
        Private ReadOnly _providers As New List(Of ISyntaxModeFileProvider)
        Private ReadOnly _strategies As New Dictionary(Of String, IHighlightingStrategy)(StringComparer.OrdinalIgnoreCase)

        Public Shared ReadOnly Property Manager() As HighlightingManager
            Get
                Return _manager
            End Get
        End Property

        Public ReadOnly Property SyntaxModeFileProviders() As List(Of ISyntaxModeFileProvider)
            Get
                Return _providers
            End Get
        End Property

        Public Sub AddSyntaxModeFileProvider(ByVal syntaxModeFileProvider As ISyntaxModeFileProvider)
            SyncLock _providers
                If syntaxModeFileProvider IsNot Nothing Then _providers.Add(syntaxModeFileProvider)
            End SyncLock
        End Sub

        Public Function FindHighlighter(ByVal name As String) As IHighlightingStrategy
            If String.IsNullOrEmpty(name) Then name = "Default"
            SyncLock _strategies
                Dim s As IHighlightingStrategy = Nothing
                If Not _strategies.TryGetValue(name, s) Then
                    s = New DefaultHighlightingStrategy(name)
                    _strategies(name) = s
                End If
                Return s
            End SyncLock
        End Function
    End Class

End Namespace
