Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

End Class
End Namespace
