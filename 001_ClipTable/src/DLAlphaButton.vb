' ClipTable's designers name the alpha button DLAlphaButton; it is 002's VelveMex.
Public Class DLAlphaButton
    Inherits Global.QuadeLio.VelveMex
End Class
