''' <summary>
''' All setup, including the read-only editor, is in the designer part.
''' </summary>
Public Class frmSQLViewer

End Class
