' ClipTable's designers name the alpha button ClipTable.DLAlphaButton; it is 002's DLAlphaButton.
Public Class DLAlphaButton
    Inherits Global.QuadeLio.DLAlphaButton
End Class
