' ClipTable's designers name 002's ContactLinks control QuadeLio.
Public Class QuadeLio
    Inherits Global.QuadeLio.ContactLinks
End Class
