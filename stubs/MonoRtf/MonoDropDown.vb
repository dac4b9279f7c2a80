' Stand-in: what Windows Forms does when a menu item gets a new drop-down and Mono 6.8 lacks. Mono
' raises DropDownItemClicked only for items whose owner item is set, and sets it only for items added
' to the item's own drop-down; a ContextMenuStrip given as DropDown (the date/time, word and face mark
' lists ...) never raised it, so a click on its items did nothing. The setter now makes the item the
' owner of the new drop-down's items, present and later.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Public Module MonoDropDown
    Private done As Boolean = False
    Private ReadOnly ownerItem As Reflection.FieldInfo = HarmonyLib.AccessTools.Field(GetType(ToolStripItem), "owner_item")

    Public Sub DropDownFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoDropDown")
        h.Patch(HarmonyLib.AccessTools.PropertySetter(GetType(ToolStripDropDownItem), "DropDown"),
                postfix:=New HarmonyLib.HarmonyMethod(GetType(MonoDropDown).GetMethod("DropDownPostfix")))
    End Sub

    Public Sub DropDownPostfix(ByVal __instance As ToolStripDropDownItem, ByVal value As ToolStripDropDown)
        If value Is Nothing Then Exit Sub
        For Each it As ToolStripItem In value.Items
            ownerItem.SetValue(it, __instance)
        Next
        AddHandler value.ItemAdded, Sub(sender As Object, e As ToolStripItemEventArgs) ownerItem.SetValue(e.Item, __instance)
    End Sub
End Module
