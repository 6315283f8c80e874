''' <summary>
''' All setup, including the read-only editor, is in the designer part.
''' </summary>
Public Class frmSQLViewer

End Class

' frmAbout opens the change log in frmTextViewer, which is this viewer.
Public Class frmTextViewer
    Inherits frmSQLViewer
End Class
