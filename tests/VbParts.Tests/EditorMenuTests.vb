' Tests the menu editor end to end. A compiler loaded with a descriptor and two declared variables
' backs an editor holding one item. Show opens a FormMenuEdit without blocking, so the test edits
' its grid and admin password and then accepts. Accepting must raise Modificado and write the
' edited maximum and password back into the editor.
Imports clsEditorMenu

Public Class EditorMenuTests

    <Fact>
    Public Sub Show_ThenAccept_GivesTheEditedItemsBack()
        Dim C As New CompilaCPx.Compila("es-AR")
        Assert.True(C.LoadDescriptor(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CP121_ROM_276.dsc")))
        Assert.True(C.EquAdd("Consigna = m10¨int¨¨0¨-1¨-16777216¨0¨"))
        Assert.True(C.EquAdd("Punto = m12¨int¨¨0¨-1¨-16777216¨0¨"))
        Dim E As New clsEditorMenu.clsEditorMenu With {.CMPL = C, .EQUs = C.EQU, .PassSuper = 12, .PassAdmin = 34}
        E.MenuItemsClear()
        E.MenuItemAdd(New clsEditorMenu.clsEditorMenu.S_MenuItem With {.Msg = "TEMP", .Level = "TODOS", .Var = "Consigna", .MaxVal = 300, .Punto = "NO"})
        Dim Changed As Boolean
        AddHandler E.Modificado, Sub() Changed = True
        E.Show()
        Dim F = Application.OpenForms.OfType(Of FormMenuEdit).Single
        Assert.Equal("Consigna", F.dgvMenu(2, 0).Value)
        Assert.Equal("EVERYONE", F.dgvMenu(1, 0).Value)
        F.dgvMenu(3, 0).Value = "250"
        F.nmPassAdmin.Value = 99
        F.cmdAcept.PerformClick()
        Assert.True(Changed)
        Assert.Equal(1, E.Itemscount)
        Assert.Equal(250.0, E(0).MaxVal)
        Assert.Equal("Consigna", E(0).Var)
        Assert.Equal(CUShort(99), E.PassAdmin)
    End Sub
End Class
