' Declares one module-level Rectangle, dragBox, that any code in the namespace can read or set.
Namespace TorbeRa.NX
Module MdRTBDragDrop処理
  Public dragBox As Rectangle
End Module
End Namespace
