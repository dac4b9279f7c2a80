Namespace TorbeRa.NX
Partial Class Form1
    Inherits System.Windows.Forms.Form


    Public WithEvents Panel3 As System.Windows.Forms.Panel
End Class
End Namespace
