' Drives the ladder editor control on a real form through its buttons, menu items, keys and grid
' clicks, checking the networks it holds after each edit. xUnit builds a new instance for each
' test, so every test starts from a fresh form, compiler and control. Each starts with one network
' and the two variables the constructor declares, and Dispose closes the form. Obj reads cells by
' network coordinates, while SeleccionarCelda, ClickCell and CurrentCell use grid coordinates, so
' the tests convert between the two. Dialogs that the control opens modally are answered by
' Answer, which must be armed before the click that opens them.
Imports System.Reflection
Imports ClassLadder
Imports ClassLadder.LadderControl

' The newer ladder editor as the program hosts it: a control on a form, joined to the compiler.
' Grid row 0 is the header of the first network and row 1 its rung; grid columns mirror the
' network's (with width 11, grid column 1 is network column 9, the first contact, and grid
' column 9 is network column 1, the coil).
Public Class LadderControlTests
    Implements IDisposable

    Private ReadOnly Frm As New Form With {.Width = 1200, .Height = 700}
    Private ReadOnly Cmpl As New CompilaCPx.Compila("es-AR")
    Private ReadOnly L As New LadderControl With {.Dock = DockStyle.Fill}

    Public Sub New()
        Assert.True(Cmpl.LoadDescriptor(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CP121_ROM_276.dsc")))
        Assert.True(Cmpl.EquAdd("Marcha = i0.0¨bool¨¨0¨-1¨-16777216¨0¨"))
        Assert.True(Cmpl.EquAdd("Motor = q0.1¨bool¨¨0¨-1¨-16777216¨0¨"))
        L.SetCompila(Cmpl)
        Frm.Controls.Add(L)
        Frm.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Frm.Dispose()
    End Sub

    ''' <summary>
    ''' Net is the network index, X the network column (10 minus the grid column) and Y the row
    ''' inside that network.
    ''' </summary>
    Private Function Obj(Net As Integer, X As Integer, Y As Integer) As s_LdrObj
        Return L.Blocks(Net).Item(X, Y)
    End Function

    ''' <summary>
    ''' Raises the grid's mouse-down, mouse-up and click events for a point inside the cell, with no
    ''' real mouse.
    ''' </summary>
    Private Sub ClickCell(Col As Integer, Row As Integer, X As Integer, Y As Integer)
        PlcHelpers.ClickCell(L.LadderGrid, Col, Row, X, Y)
    End Sub

    <Fact>
    Public Sub NewControl_DrawsItsFirstNetworkAndSavesAndLoadsItUnchanged()
        Assert.Equal(1, L.Blocks.Count)
        Assert.Equal(E_DrawAs.LadderContact, Obj(0, 9, 0).DrawAs)
        Assert.Equal(E_DrawAs.Store, Obj(0, 1, 0).DrawAs)
        ' Every cell of the rung holds its picture, and the contact's argument has its area.
        For C = 0 To 10
            Assert.IsType(Of Bitmap)(L.LadderGrid(C, 1).Value)
        Next
        ' Grid column 1 is the contact at network column 9; its one area is where a click edits
        ' its argument.
        Assert.Single(CType(L.LadderGrid(1, 1).Tag, CellLink).Areas)
        Dim T As String = L.EmpaquetarLDR()
        Dim Other As New LadderControl
        Other.SetCompila(Cmpl)
        Other.Desempaqutar(T)
        ' Packing what was unpacked must be stable, so the third text has to equal the second.
        Dim T2 As String = Other.EmpaquetarLDR()
        Other.Desempaqutar(T2)
        Assert.Equal(T2, Other.EmpaquetarLDR())
        Assert.Equal("v0", Other.Blocks(0).Item(9, 0).Args(0))
        Assert.Equal(E_DrawAs.Store, Other.Blocks(0).Item(1, 0).DrawAs)
    End Sub

    <Fact>
    Public Sub NewNetwork_RefusesATakenNameAndAddsTheNamedOne()
        Dim Taken As Boolean
        ' Armed before the click, because cmdNewNet shows the dialog modally and the timer answers
        ' it while that call waits.
        Answer(Of FormNuevoBloque)(Sub(F)
                                       ' net_1 differs from the existing Net_1 only in case, yet
                                       ' Accept is disabled for it.
                                       F.txtNombre.Text = "net_1"
                                       Taken = Not F.cmdAceptar.Enabled
                                       F.txtNombre.Text = "Arranque"
                                       F.txtDescripción.Text = "motor"
                                       F.cmdAceptar.PerformClick()
                                   End Sub)
        L.cmdNewNet.PerformClick()
        Assert.True(Taken)
        Assert.Equal(2, L.Blocks.Count)
        Assert.Equal("Arranque", L.Blocks(1).Nombre)
        Assert.Equal("motor", L.Blocks(1).Desc)
        Assert.Equal({"Net_1", "Arranque"}, L.BlockList.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub ContactToTheRight_ThenItsArgumentEditedInPlace()
        Dim Added As New List(Of String)
        AddHandler L.LdrAddEQU, Sub(N, A) Added.Add(N)
        ' Grid column 3 is network column 7, where the new contact lands with the placeholder
        ' argument ???.
        L.SeleccionarCelda(New Point(3, 1))
        L.cmdInsRight.PerformClick()
        Assert.Equal(E_DrawAs.LadderContact, Obj(0, 7, 0).DrawAs)
        Assert.Equal("???", Obj(0, 7, 0).Args(0))
        ' A click on the argument opens the editor on it; Enter stores the name typed.
        Dim Area As Rectangle = CType(L.LadderGrid(3, 1).Tag, CellLink).Areas(0)
        ClickCell(3, 1, Area.X + 2, Area.Y + 2)
        Assert.True(L.cbArgs.Visible)
        L.cbArgs.Text = "Marcha"
        ' PressKey calls the combo box's OnKeyDown with Enter, which commits the typed text.
        PressKey(L.cbArgs, Keys.Enter)
        Assert.Equal("Marcha", Obj(0, 7, 0).Args(0))
        Assert.Empty(Added)
        ' A name the program does not know asks the host to declare it.
        ClickCell(3, 1, Area.X + 2, Area.Y + 2)
        L.cbArgs.Text = "Paro"
        PressKey(L.cbArgs, Keys.Enter)
        Assert.Equal({"Paro"}, Added)
    End Sub

    <Fact>
    Public Sub OutputCoil_NegateAndChangeType()
        ' Grid column 9 is the coil at network column 1; a second coil goes below it, so the
        ' network becomes two rows tall.
        L.SeleccionarCelda(New Point(9, 1))
        L.cmdInsCoil.PerformClick()
        Assert.Equal(E_DrawAs.Store, Obj(0, 1, 1).DrawAs)
        Assert.Equal(2, L.Blocks(0).Alto)
        L.SeleccionarCelda(New Point(9, 2))
        L.mnNegarToolStrip.PerformClick()
        Assert.Equal(E_DrawAs._STN, Obj(0, 1, 1).DrawAs)
        L.mnActivaSalidaToolStripMenuItem.PerformClick()
        Assert.Equal(E_DrawAs._S, Obj(0, 1, 1).DrawAs)
    End Sub

    <Fact>
    Public Sub ParallelContactAndBox_ThenDeleteUndoRedo()
        L.SeleccionarCelda(New Point(1, 1))
        ' The parallel contact goes under the first one, at network column 9, row 1.
        L.cmdInsParallel.PerformClick()
        Assert.Equal(E_DrawAs.LadderContact, Obj(0, 9, 1).DrawAs)
        ' A box: its instruction is picked from the list of those that fit the place.
        Answer(Of FormEditType)(Sub(F)
                                    F.lstvVar.Items.Cast(Of ListViewItem).First(Function(I) I.Text = "SUB").Selected = True
                                    F.cmdOk.PerformClick()
                                End Sub)
        L.SeleccionarCelda(New Point(5, 1))
        L.cmdInsBlk.PerformClick()
        Assert.Equal(E_DrawAs._SUB, Obj(0, 5, 0).DrawAs)
        Assert.Equal(2, CType(L.LadderGrid(5, 1).Tag, CellLink).Areas.Count)
        L.SeleccionarCelda(New Point(5, 1))
        ' Deleting the box leaves a horizontal line, and undo and redo switch between the two
        ' states.
        L.cmdInsDelete.PerformClick()
        Assert.Equal(E_DrawAs.HorizontalLine, Obj(0, 5, 0).DrawAs)
        L._Undo()
        Assert.Equal(E_DrawAs._SUB, Obj(0, 5, 0).DrawAs)
        L._Redo()
        Assert.Equal(E_DrawAs.HorizontalLine, Obj(0, 5, 0).DrawAs)
    End Sub

    <Fact>
    Public Sub WiresDrawnByHand_AndTheNetworkInspected()
        L.SeleccionarCelda(New Point(4, 1))
        ' Grid column 4 is network column 6.
        L.mnDibujoT0.PerformClick()
        Assert.Equal(E_DrawAs.TeeRight, Obj(0, 6, 0).DrawAs)
        L.mnInspeccionarBloque.PerformClick()
        Dim F = Application.OpenForms.OfType(Of FormInspBlk).Single
        ' The inspector prints the tee as the box-drawing ┬.
        Assert.Contains("┬", F.txtBlk.Text)
        F.Close()
    End Sub

    ' The clipboard is used from a single-threaded apartment, as the program's window thread is.
    <Fact>
    Public Sub CopyPaste_AnObjectAndANetwork_AndFindItsVariable()
        ' The body runs on its own STA thread, in a new instance, so the form and control are
        ' created there; any failure is carried out and rethrown with its full text.
        Dim Err As Exception = Nothing
        Dim Th As New Threading.Thread(Sub()
                                           Try
                                               Using T As New LadderControlTests
                                                   T.CopyPaste()
                                               End Using
                                           Catch ex As Exception
                                               Err = ex
                                           End Try
                                       End Sub)
        Th.SetApartmentState(Threading.ApartmentState.STA)
        Th.Start()
        Th.Join()
        If Err IsNot Nothing Then Throw New Exception(Err.ToString)
    End Sub

    Private Sub CopyPaste()
        Dim Found As New List(Of String)
        ' BucarEquGrid reports the selected object's variable; the first contact's is v0.
        AddHandler L.BucarEquGrid, Sub(N) Found.Add(N)
        L.SeleccionarCelda(New Point(1, 1))
        L.mnBuscarEQU.PerformClick()
        Assert.Equal({"v0"}, Found)
        L._Copiar()
        ' The copied object goes on the clipboard as text beginning with an [LDR-2] tag.
        Assert.StartsWith("[LDR-2]", Clipboard.GetText)
        L.SeleccionarCelda(New Point(3, 1))
        ' Pasting on grid column 3 puts a copy of the contact, argument included, at network
        ' column 7.
        L._Pegar()
        Assert.Equal(E_DrawAs.LadderContact, Obj(0, 7, 0).DrawAs)
        Assert.Equal("v0", Obj(0, 7, 0).Args(0))
        ' A network is copied from its header; pasted on a rung it goes after that network, and
        ' pasted on a header it replaces that network.
        L.LadderGrid.Refresh()
        L.SeleccionarCelda(New Point(1, 0))
        L._Copiar()
        L.SeleccionarCelda(New Point(1, 1))
        ' The pasted network gets a name different from the original's.
        L._Pegar()
        Assert.Equal(2, L.Blocks.Count)
        Assert.Equal(E_DrawAs.LadderContact, L.Blocks(1).Item(7, 0).DrawAs)
        Assert.NotEqual(L.Blocks(0).Nombre, L.Blocks(1).Nombre)
        ' The contact at network column 7 is deleted. Pasting on the header then replaces the
        ' network with the clipboard copy, which still has that contact, so it comes back.
        L.SeleccionarCelda(New Point(3, 1))
        L.cmdInsDelete.PerformClick()
        L.SeleccionarCelda(New Point(1, 0))
        L._Pegar()
        Assert.Equal(E_DrawAs.LadderContact, L.Blocks(0).Item(7, 0).DrawAs)
    End Sub

    <Fact>
    Public Sub Bookmarks_ToggleAndMove()
        L.SeleccionarCelda(New Point(1, 1))
        ' BookmarkToogle works on the grid's current cell, so that is set as well as the
        ' selection.
        L.LadderGrid.CurrentCell = L.LadderGrid(1, 1)
        L.BookmarkToogle()
        Assert.Equal(1, L.BookmarkCout)
        Assert.Equal(New Point(1, 1), L.BookmarkGet(0))
        ' Next goes back to the bookmarked cell from another.
        L.LadderGrid.CurrentCell = L.LadderGrid(5, 1)
        L.BookmarkNext()
        Assert.Equal(1, L.LadderGrid.CurrentCell.ColumnIndex)
        L.BookmarkToogle()
        Assert.Equal(0, L.BookmarkCout)
        ' One on the empty rows below the network is gone to as well.
        Dim Empty As Integer = L.LadderGrid.RowCount - 1
        Assert.True(CType(L.LadderGrid(1, Empty).Tag, CellLink).NumBlk < 0)
        L.LadderGrid.CurrentCell = L.LadderGrid(1, Empty)
        L.BookmarkToogle()
        L.LadderGrid.CurrentCell = L.LadderGrid(5, 1)
        ' With only that bookmark left, Prev from row 1 must land on the empty row.
        L.BookmarkPrev()
        Assert.Equal(Empty, L.LadderGrid.CurrentCell.RowIndex)
        ' Prev after the bookmarks from the one last gone to onwards were toggled off.
        For Each Fila In {1, 2}
            L.LadderGrid.CurrentCell = L.LadderGrid(1, Fila)
            L.BookmarkToogle()
        Next
        ' Bookmarks now sit on the empty row and on rows 1 and 2; two Next moves walk through them
        ' before rows 2 and 1 are removed, leaving only the empty row for Prev.
        L.BookmarkNext()
        L.BookmarkNext()
        For Each Fila In {2, 1}
            L.LadderGrid.CurrentCell = L.LadderGrid(1, Fila)
            L.BookmarkToogle()
        Next
        L.BookmarkPrev()
        Assert.Equal(Empty, L.LadderGrid.CurrentCell.RowIndex)
    End Sub

    Private Sub OpenMenu()
        ' Calls the protected OnOpening so the menu's opening handler decides which items are
        ' available, without showing the menu.
        GetType(ToolStripDropDown).GetMethod("OnOpening", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(L.LadderContextMenu, {New ComponentModel.CancelEventArgs})
    End Sub

    <Fact>
    Public Sub DisconnectDown_ThroughTheContextMenu_AndConnectAgain()
        L.SeleccionarCelda(New Point(1, 1))
        ' The parallel contact makes a second row; T180 at grid (4,2) and T0 at grid (4,1) join
        ' network column 6 of both rows.
        L.cmdInsParallel.PerformClick()
        L.SeleccionarCelda(New Point(4, 2))
        L.mnDibujoT180.PerformClick()
        L.SeleccionarCelda(New Point(4, 1))
        L.mnDibujoT0.PerformClick()
        Assert.Equal(E_DrawAs.TeeLeft, Obj(0, 6, 1).DrawAs)
        OpenMenu()
        ' With a tee selected, Disconnect down is available; it turns both tee cells into Contact
        ' pieces, and Connect down restores them.
        Assert.True(L.mnDesconectarAbajo.Available)
        L.mnDesconectarAbajo.PerformClick()
        Assert.Equal(E_DrawAs.Contact, Obj(0, 6, 0).DrawAs)
        Assert.Equal(E_DrawAs.Contact, Obj(0, 6, 1).DrawAs)
        OpenMenu()
        L.mnConectarAbajo.PerformClick()
        Assert.Equal(E_DrawAs.TeeRight, Obj(0, 6, 0).DrawAs)
        Assert.Equal(E_DrawAs.TeeLeft, Obj(0, 6, 1).DrawAs)
    End Sub

    <Fact>
    Public Sub ParallelTo_JoinsTheTwoNodesPicked()
        L.SeleccionarCelda(New Point(1, 1))
        ' Parallel-to waits for two picked nodes, here at grid columns 1 and 5 (network columns 9
        ' and 5); the default cursor afterwards shows the picking mode has ended.
        L.cmdInsParallelTo.PerformClick()
        ClickCell(1, 1, 5, 5)
        ClickCell(5, 1, 5, 5)
        Assert.Equal(2, L.Blocks(0).Alto)
        Assert.Contains(Enumerable.Range(0, 11).Select(Function(X) Obj(0, X, 1).DrawAs), Function(D) D = E_DrawAs.LadderContact)
        Assert.Equal(Cursors.Default, L.Cursor)
    End Sub

    <Fact>
    Public Sub InstructionInfo_ShowsTheContactsInstructionAndVariants()
        Dim Shown As String = Nothing
        ' Armed before the click, since the information comes in a message box whose text is
        ' captured before it is closed.
        AnswerMessage(Sub(T) Shown = T)
        L.SeleccionarCelda(New Point(1, 1))
        L.cmdInsInfo.PerformClick()
        Assert.Contains("Nombre: LD", Shown)
        Assert.Contains("Variantes: 1", Shown)
    End Sub

    <Fact>
    Public Sub NetworkAboveAndBelow_ThenANetworkDeleted()
        Answer(Of FormNuevoBloque)(Sub(F)
                                       F.txtNombre.Text = "Antes"
                                       F.cmdAceptar.PerformClick()
                                   End Sub)
        L.SeleccionarCelda(New Point(1, 1))
        ' Antes becomes network 0 and pushes Net_1 down to grid rows 2 and 3, so row 3 below is
        ' Net_1's rung and the next network goes after it.
        L.cmdInsNetAbove.PerformClick()
        ' Undone and done again, the new network comes back in its place.
        L._Undo()
        L._Redo()
        Assert.Equal({"Antes", "Net_1"}, L.Blocks.Select(Function(N) N.Nombre))
        Answer(Of FormNuevoBloque)(Sub(F)
                                       F.txtNombre.Text = "Despues"
                                       F.cmdAceptar.PerformClick()
                                   End Sub)
        L.SeleccionarCelda(New Point(1, 3))
        L.cmdInsNetBelow.PerformClick()
        Assert.Equal({"Antes", "Net_1", "Despues"}, L.Blocks.Select(Function(N) N.Nombre))
        ' The header row of the middle network deletes it.
        L.SeleccionarCelda(New Point(1, 2))
        L.cmdInsDelete.PerformClick()
        Assert.Equal({"Antes", "Despues"}, L.Blocks.Select(Function(N) N.Nombre))
        ' Undoing the deletion of a whole network puts it back between its neighbours.
        L._Undo()
        Assert.Equal({"Antes", "Net_1", "Despues"}, L.Blocks.Select(Function(N) N.Nombre))
    End Sub

    <Fact>
    Public Sub ContactToTheLeft_AndABranch()
        L.SeleccionarCelda(New Point(1, 1))
        ' Inserting left at network column 9 moves the existing v0 contact to column 7 and puts a
        ' ??? contact in its place.
        L.cmdInsLeft.PerformClick()
        Assert.Equal(E_DrawAs.LadderContact, Obj(0, 9, 0).DrawAs)
        Assert.Equal("???", Obj(0, 9, 0).Args(0))
        Assert.Equal("v0", Obj(0, 7, 0).Args(0))
        L.SeleccionarCelda(New Point(3, 1))
        ' A branch at network column 7 adds a second row.
        L.cmdInsBranch.PerformClick()
        Assert.Equal(2, L.Blocks(0).Alto)
    End Sub

    ' Translation of each network to instruction list (through SFClib, stubs/SFClib).
    <Fact>
    Public Sub BlocksToIL_WritesEachNetworksInstructionList()
        ' The parallel contact, negated through grid row 2, gives ORN ???. The expected text
        ' starts with the control's and the network's names and ends with a blank line.
        L.SeleccionarCelda(New Point(1, 1))
        L.cmdInsParallel.PerformClick()
        L.SeleccionarCelda(New Point(1, 2))
        L.mnNegarToolStrip.PerformClick()
        ' Each line carries its cell's position (tab;network;x;y) for the compiler's messages.
        Assert.Equal(L.Name & "@Net_1 LD v0 #@;0;0;9;0" & vbCrLf & "ORN ??? #@;0;0;9;1" & vbCrLf & "ST v1 #@;0;0;1;0" & vbCrLf & vbCrLf, L.BlocksToIL(0))
    End Sub

    <Fact>
    Public Sub BlocksToIL_ReportsANetworkItCannotWrite()
        Dim Errors As New List(Of String)
        AddHandler L.CodingError, Sub(M) Errors.Add(M)
        ' A contact at network column 7, with parallels under both columns 9 and 7, makes a
        ' network that the translation cannot write.
        L.SeleccionarCelda(New Point(3, 1))
        L.cmdInsRight.PerformClick()
        L.SeleccionarCelda(New Point(1, 1))
        L.cmdInsParallel.PerformClick()
        L.SeleccionarCelda(New Point(3, 1))
        L.cmdInsParallel.PerformClick()
        Dim Rta As String = L.BlocksToIL(2)
        ' The error comes back as the result, names the network, and is raised once through
        ' CodingError with the same text.
        Assert.StartsWith("/E\@_0_0_0_2:Error: ", Rta)
        Assert.Contains("Net_1", Rta)
        Assert.Equal({Rta}, Errors)
    End Sub
End Class
