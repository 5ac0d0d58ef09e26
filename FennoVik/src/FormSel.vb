' Folder-picker dialog: the drive list is filled on load, and picking a drive resets one shared
' root node that Arbol fills lazily with subfolder names read from disk. Selecting a tree node
' loads its children and stores its full path in _RutaInicial, which callers read back through
' RutaInicial after OK. Escape and Enter route to the Cancel and OK buttons.
Imports System.Windows.Forms
Public Class FormSel
    Dim TN As New TreeNode
    Dim _NodoSel As TreeNode
    Dim _RutaInicial As String
    Private Sub FormSel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            Case ChrW(27)
                cmdCancel.PerformClick()
            Case ChrW(13)
                cmdOk.PerformClick()
        End Select
    End Sub

    Private Sub FormSel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim b() As String = IO.Directory.GetLogicalDrives()

        DriveList.Items.AddRange(b)
        If _RutaInicial = "" Then
            DriveList.SelectedIndex = 0
        Else
            Try
                ' FindIndex gives -1 when no drive matches, which clears the selection; the change
                ' handler then returns early. For example, "d:\data" resolves to root "d:\", which
                ' matches "D:\" ignoring case. An invalid path makes GetFullPath throw, so the
                ' first drive is chosen instead.
                DriveList.SelectedIndex = Array.FindIndex(b, Function(d) String.Equals(d, IO.Path.GetPathRoot(IO.Path.GetFullPath(_RutaInicial)), StringComparison.OrdinalIgnoreCase))
            Catch ex As Exception
                DriveList.SelectedIndex = 0
            End Try
        End If
    End Sub

    Public Property RutaInicial() As String
        Get
            Return _RutaInicial
        End Get
        Set(ByVal value As String)
            _RutaInicial = value
        End Set
    End Property

    Private Sub Arbol(ByVal Nodo As TreeNode)

        Dim N As Integer
        If FolderTree.Nodes.Count = 0 Then
            FolderTree.Nodes.Add(Nodo)
        Else
            Nodo.EnsureVisible()
        End If
        ' The root text such as "C:\" already ends in a backslash, so FullPath yields
        ' "C:\\Windows". The Replace call collapses that doubled separator for display.
        lbRuta.Text = Nodo.FullPath.Replace("\\", "\")
        'Si este nodo no tiene nodos hijos, buscamos si 
        'alguna carpeta existe dentro de esta carpeta

        If Nodo.Nodes.Count = 0 Then
            Dim DdLetters() As String
            Try

                DdLetters = IO.Directory.GetDirectories(Nodo.FullPath)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Leaving here keeps the node childless and skips expanding the root.
                Exit Sub
            End Try
            For N = 0 To DdLetters.Length - 1
                Nodo.Nodes.Add(IO.Path.GetFileName(DdLetters(N)))
            Next
        End If
        FolderTree.Nodes(0).Expand()
    End Sub

    Private Sub FolderTree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles FolderTree.AfterSelect
        _NodoSel = e.Node
        Arbol(e.Node)
        e.Node.Expand()
        _RutaInicial = _NodoSel.FullPath
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub DriveList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DriveList.SelectedIndexChanged
        If DriveList.SelectedIndex < 0 Then Exit Sub
        ' TN is reused for every drive, and clearing its children makes Arbol reread the new
        ' drive. Because the node is already in the tree, Arbol does not add it a second time.
        TN.Nodes.Clear()
        TN.Text = DriveList.Text
        Arbol(TN)
        ' The stored path is replaced only after a node has been selected. Until then, an initial
        ' path supplied before load survives the first drive selection.
        If _NodoSel IsNot Nothing Then _RutaInicial = TN.FullPath
    End Sub

    Private Sub mnCrearCarpetaEn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnCrearCarpetaEn.Click

        Debug.Print(_NodoSel.ToString)
        Debug.Print(_NodoSel.Text)
        Debug.Print(_NodoSel.FullPath)
    End Sub

    Private Sub FormSel_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' The minimum size of 300 by 480 is applied only once the user finishes resizing.
        If Me.Width < 300 Then Me.Width = 300
        If Me.Height < 480 Then Me.Height = 480
    End Sub

End Class
