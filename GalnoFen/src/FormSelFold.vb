' Presents a modal picker that lets the user browse folders in a tree, list the files of the
' selected folder with type icons, and return the chosen folder and file to the caller. The tree
' starts from StartFolder when the form loads and grows one level at a time: each selection reads
' the node's full path from its Tag, adds its subfolders once, and refills the file list. Clicking
' a file builds SelectedFile from SelectedFolder and shows its size and date. Context menus create
' a subfolder under the selected node or preview text and image files in place. Buttons and keys
' fix the dialog result, and FormClosing turns any other close into Cancel.
Imports System.IO

Public Class FormSelFold
    ''' <summary>
    ''' Only cmdOk, cmdCancel and the Enter key set this, so any other close reports Cancel in FormClosing.
    ''' </summary>
    Private _LckResult As Boolean
    ''' <summary>
    ''' Last mouse-down point in the tree's client coordinates; only the Y value is read, by
    ''' mnNewFolder_Click, to place the name box.
    ''' </summary>
    Private _MouseX As Integer
    Private _MouseY As Integer
    ''' <summary>
    ''' Holds the extension in lowercase, so ".TXT" matches the lowercase cases in
    ''' mnOpenFl_Click.
    ''' </summary>
    Private _FileType As String
    ''' <summary>
    ''' Last path segment and the one before it, as produced by GetDirectory; callers read only
    ''' Name.
    ''' </summary>
    Private Structure s_GetDir
        Dim Name As String
        Dim Parent As String
    End Structure
    ''' <summary>
    ''' StartFolder defaults to the user's Documents folder; a caller may replace it at any point
    ''' before the form loads, because the tree is built in Load.
    ''' </summary>
    Public Sub New()
        ' Chiamata richiesta da Progettazione.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        _StartFolder = FileIO.SpecialDirectories.MyDocuments
        _SelectedFile = ""
        _LckResult = False
    End Sub
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        StartNode()
    End Sub
    Private Sub FormSelFold_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Setting DialogResult on a modal form closes it, so this handler also runs after Escape
        ' or the title-bar close; unless a button or Enter has locked the result, Cancel is forced
        ' here.
        If _LckResult = False Then
            DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        trvFld.Select()
    End Sub
    Private Sub FormSelFold_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

    End Sub
    ''' <summary>
    ''' Auto-implemented properties; inside the class their backing fields _StartFolder,
    ''' _SelectedFolder and _SelectedFile are written directly, which is how the read-only ones get
    ''' their values.
    ''' </summary>
    Public Property StartFolder As String
    Public ReadOnly Property SelectedFolder As String
    Public ReadOnly Property SelectedFile As String
    ''' <summary>
    ''' Builds one root node labelled with the last segment of StartFolder and tagged with its full
    ''' path; selecting it raises AfterSelect, which loads its subfolders and files. If StartFolder
    ''' has no non-empty segment, the tree stays empty.
    ''' </summary>
    Private Sub StartNode()
        Dim TmStr As s_GetDir
        trvFld.Nodes.Clear()
        TmStr = GetDirectory(StartFolder)
        If TmStr.Name = "" Then Return
        trvFld.Nodes.Add(TmStr.Name)
        trvFld.Nodes(0).Tag = StartFolder
        trvFld.SelectedNode = trvFld.Nodes(0)
    End Sub
    ''' <summary>
    ''' Splits on the separator and skips trailing empty pieces, so a trailing backslash does not
    ''' yield an empty name. Example: "C:\Users\Docs\" gives {"C:","Users","Docs",""}, n drops from
    ''' 3 to 2, Name is "Docs" and Parent "Users"; "C:\" gives Name "C:" with an empty Parent; an
    ''' empty path returns both fields empty once n falls below 0.
    ''' </summary>
    Private Function GetDirectory(ByVal Path As String) As s_GetDir
        Dim StrTmVt() As String
        Dim n As Integer
        Dim MyStr As s_GetDir

        MyStr.Name = ""
        MyStr.Parent = ""
        StrTmVt = Split(Path, System.IO.Path.DirectorySeparatorChar)
        n = StrTmVt.Length - 1
        Do While StrTmVt(n) = ""
            n -= 1
            If n < 0 Then Return MyStr
        Loop
        MyStr.Name = StrTmVt(n)
        If n = 0 Then
            MyStr.Parent = ""
        Else
            MyStr.Parent = StrTmVt(n - 1)
        End If
        Return MyStr
    End Function
    Private Sub ThreeviewNodeExpand()
        Dim st() As String
        Dim st2() As String
        Dim cont As Integer
        Dim NewFlStr As s_GetDir
        Dim Ex As Exception

        ' Children are loaded only once, so reselecting a folder does not duplicate them; a folder
        ' with no subfolders is rescanned on each selection.
        If trvFld.SelectedNode.Nodes.Count <> 0 Then Return
        Try
            st = Directory.GetDirectories(trvFld.SelectedNode.Tag)
        Catch Ex
            Debug.Print(Ex.Message)
            Return
        End Try
        For cont = 0 To st.Length - 1
            NewFlStr = GetDirectory(st(cont))
            st(cont) = st(cont).Replace("\\", "\")
            st2 = Split(st(cont), "\")
            ' Each child shows the last segment of its path and keeps the full path in Tag, which
            ' later scans and the file list read as the folder to use.
            trvFld.SelectedNode.Nodes.Add(NewFlStr.Name)
            trvFld.SelectedNode.Nodes(trvFld.SelectedNode.Nodes.Count - 1).ImageIndex = 0
            trvFld.SelectedNode.Nodes(trvFld.SelectedNode.Nodes.Count - 1).Tag = st(cont)
        Next
    End Sub
    ''' <summary>
    ''' Filter is passed to Directory.GetFiles as a search pattern; the only caller uses the
    ''' default, which lists every file.
    ''' </summary>
    Private Sub ListfilesOfNode(Optional ByVal Filter As String = "*")
        Dim st() As String
        Dim cont As Integer
        Dim fsName As String
        Dim fsExtension As String
        Dim Ex As Exception

        ' The list is cleared before reading, so a folder that cannot be read leaves it empty.
        lstvFls.Items.Clear()
        Try
            st = Directory.GetFiles(trvFld.SelectedNode.Tag, Filter)
        Catch Ex
            Debug.Print(Ex.Message)
            Return
        End Try
        For Each fsName In st
            fsName = IO.Path.GetFileName(fsName)
            fsExtension = Path.GetExtension(fsName).ToLower
            ' The count taken before Add is the index of the item about to be added, so
            ' Items(cont) below is the new entry.
            cont = lstvFls.Items.Count
            lstvFls.Items.Add(fsName)
            ' Extensions are compared in lowercase. Each key names an image in the list view's
            ' image list, and an unknown extension gets an empty key, so it shows no icon.
            Select Case fsExtension
                'case Wave file
                Case ".wav", ".mp3", ".arm", ".ac3", ".acc", ".wma"
                    lstvFls.Items(cont).ImageKey = "speaker-yellow.gif"
                    'Case Video file
                Case ".wmv", ".mp4", ".3gp", ".avi", ".flv", ".mkv", ".mpg"
                    lstvFls.Items(cont).ImageKey = "film.png"

                    'Case MS Office file
                Case ".xls", ".xlsx", ".csv"
                    lstvFls.Items(cont).ImageKey = "doc_excel_table.png"
                Case ".doc", ".docx", ".odt"
                    lstvFls.Items(cont).ImageKey = "page_white_word.png"
                    'Case Text file
                Case ".txt", ".rtf", ".lst"
                    lstvFls.Items(cont).ImageKey = "page_2.png"
                    'Case Executable file
                Case ".exe"
                    lstvFls.Items(cont).ImageKey = "exe-file.gif"
                    'Case source code
                Case ".bas", ".vb", ".c", ".cpp"
                    lstvFls.Items(cont).ImageKey = "script.png"
                    'Case compressed files
                Case ".zip", ".rar", ".arj", ".gz", ".lha", ".uc2"
                    lstvFls.Items(cont).ImageKey = "compress.png"
                    'Case font files
                Case ".fon", ".ttf", ".otf", ".ttc"
                    lstvFls.Items(cont).ImageKey = "font.png"
                    'Case images file
                Case ".bmp", ".jpg", ".gif", ".png", ".tiff", ".jpeg", ".ani", ".cur", ".ico", ".wmf"
                    lstvFls.Items(cont).ImageKey = "picture.png"
                    'Case mail file
                Case ".eml"
                    lstvFls.Items(cont).ImageKey = "email.png"
                    'Case pdf files
                Case ".pdf"
                    lstvFls.Items(cont).ImageKey = "doc_pdf.png"
                    'Case PCB files
                Case ".pcb", ".pcbdoc"
                    lstvFls.Items(cont).ImageKey = "import_gerber.bmp"
                    'Case Schematic files
                Case ".sch", ".schdoc"
                    lstvFls.Items(cont).ImageKey = "PushComponentToSheet.png"
                Case ".cp1", ".ngsm"
                    lstvFls.Items(cont).ImageKey = "logo_jalnonex.png"
                    'Case Database file
                Case ".db", ".mdb"
                    lstvFls.Items(cont).ImageKey = "doc_access.png"
                    'Case configuration file
                Case ".ini"
                    lstvFls.Items(cont).ImageKey = "view_list_with_thumbnail.png"
                Case ".htm", ".html"
                    lstvFls.Items(cont).ImageKey = "Earth.png"
                Case ".chm", ".hlp"
                    lstvFls.Items(cont).ImageKey = "Help book 3d.png"
                Case ".prj", ".project"
                    lstvFls.Items(cont).ImageKey = "table_sort.png"
                Case Else
                    lstvFls.Items(cont).ImageKey = ""
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Fills the status label with the size, last write time and read-only flag of _SelectedFile,
    ''' and records the extension that decides how mnOpenFl_Click opens the file.
    ''' </summary>
    Private Sub FileInfo()
        Dim fi As System.IO.FileInfo
        fi = New System.IO.FileInfo(_SelectedFile)
        lbInf.Text = fi.Length.ToString + " bytes, " + fi.LastWriteTime.ToString
        If fi.IsReadOnly Then lbInf.Text += " - Read Only"
        _FileType = fi.Extension.ToLower
    End Sub
    Private Sub ViewTextFile()
        Dim MyTxt As String

        MyTxt = System.IO.File.ReadAllText(_SelectedFile)
        txtFileView.Text = MyTxt
    End Sub
    Private Sub ViewPictureFile()
        picFileView.Load(_SelectedFile)
    End Sub
    ''' <summary>
    ''' Finishes the edit started by mnNewFolder_Click. An empty name or an existing folder just
    ''' closes the edit box. A failed create reports the error and leaves the box open with the tree
    ''' disabled, so the name can be corrected. Success adds the new node and selects it.
    ''' </summary>
    Private Sub VerificaCreaFld()
        Dim MyDir As String
        Dim NewFld As String
        Dim Recurs As String
        Dim iNuNd As Integer
        Dim Ex As Exception

        MyDir = trvFld.SelectedNode.Tag
        NewFld = txtNewFld.Text.Trim
        If NewFld = "" Then
            txtNewFld.Visible = False
            trvFld.Enabled = True
            Return
        End If
        Recurs = MyDir & "\" & NewFld
        If Directory.Exists(Recurs) Then
            txtNewFld.Visible = False
            trvFld.Enabled = True
            lbInf.Text = NewFld & " already exists"
            Return
        End If
        Try
            Directory.CreateDirectory(Recurs)
        Catch Ex
            MessageBox.Show(Ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        txtNewFld.Visible = False
        trvFld.Enabled = True
        ' The child count before Add is the new node's index. Selecting that node raises
        ' AfterSelect, which updates SelectedFolder and lists the empty folder; lbInf is then
        ' overwritten with the created message.
        iNuNd = trvFld.SelectedNode.Nodes.Count
        trvFld.SelectedNode.Nodes.Add(NewFld)
        trvFld.SelectedNode.Nodes(iNuNd).Tag = Recurs
        trvFld.SelectedNode = trvFld.SelectedNode.Nodes(iNuNd)
        trvFld.SelectedNode.EnsureVisible()
        lbInf.Text = NewFld & " created"
    End Sub
    Private Sub trvFld_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles trvFld.AfterSelect
        ' SelectedFolder is set first because lstvFls_Click builds the file path from it.
        _SelectedFolder = e.Node.Tag
        ThreeviewNodeExpand()
        e.Node.Expand()
        ListfilesOfNode()
        ' Runs after expansion and listing, so both counts describe the newly selected folder.
        lbInf.Text = e.Node.Nodes.Count.ToString + " folders, " + lstvFls.Items.Count.ToString + " files"
    End Sub
    Private Sub lstvFls_Click(sender As Object, e As EventArgs) Handles lstvFls.Click
        If lstvFls.SelectedItems.Count = 0 Then
            _SelectedFile = ""
            lbInf.Text = ""
        Else
            ' Example: folder "C:\Data" and item "a.txt" give "C:\Data\a.txt".
            _SelectedFile = _SelectedFolder & "\" & lstvFls.SelectedItems(0).Text
            FileInfo()
        End If
    End Sub
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' While a text or picture preview is shown, OK only closes the preview and restores the
        ' browser; a second press closes the dialog with OK.
        If txtFileView.Visible Or picFileView.Visible Then
            picFileView.Visible = False
            txtFileView.Visible = False
            SplitContainer2.Visible = True
        Else
            _LckResult = True
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Same preview rule as cmdOk_Click: Cancel first leaves the preview, then a second press
        ' closes the dialog.
        If txtFileView.Visible Or picFileView.Visible Then
            picFileView.Visible = False
            txtFileView.Visible = False
            SplitContainer2.Visible = True
        Else
            _LckResult = True
            DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub
    Private Sub cmsFld_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsFld.Opening
        ' New Folder needs a selected node because VerificaCreaFld reads the parent path from its
        ' Tag.
        If IsNothing(trvFld.SelectedNode) Then
            mnNewFolder.Enabled = False
        Else
            mnNewFolder.Enabled = True
        End If
    End Sub
    Private Sub mnNewFolder_Click(sender As Object, e As EventArgs) Handles mnNewFolder.Click
        ' Lays the name box across the tree at the height of the last mouse-down and disables the
        ' tree, so the parent node cannot change until Enter or Escape ends the edit.
        txtNewFld.Left = trvFld.Left
        txtNewFld.Width = trvFld.Width
        txtNewFld.Top = _MouseY
        trvFld.Enabled = False
        txtNewFld.Visible = True
        txtNewFld.Select()
    End Sub
    Private Sub trvFld_MouseDown(sender As Object, e As MouseEventArgs) Handles trvFld.MouseDown
        _MouseX = e.X
        _MouseY = e.Y
        Debug.Print(trvFld.Top)
        Debug.Print(trvFld.Left)
    End Sub
    Private Sub trvFld_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles trvFld.NodeMouseClick
    End Sub
    Private Sub FormSelFold_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Escape first abandons a pending folder name; otherwise it closes the dialog with Cancel.
        If e.KeyChar = ChrW(Keys.Escape) Then
            If txtNewFld.Visible = True Then
                txtNewFld.Visible = False
                trvFld.Enabled = True
            Else
                DialogResult = Windows.Forms.DialogResult.Cancel
            End If
        End If
        ' Enter confirms a pending folder name through VerificaCreaFld; otherwise it accepts the
        ' dialog with OK, whether or not a file is selected.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If txtNewFld.Visible = True Then
                VerificaCreaFld()
            Else
                _LckResult = True
                DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub
    Private Sub cmsFls_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsFls.Opening
        If _SelectedFile = "" Then
            mnOpenFl.Enabled = False
            Return
        End If
        ' Every branch enables the item, so any selected file can be opened; the extension only
        ' matters in mnOpenFl_Click.
        Select Case _FileType
            'case Text file
            Case ".txt", ".ini", ".cfg"
                mnOpenFl.Enabled = True
                'Case Images file
            Case ".bmp", ".jpg", ".gif", ".png"
                mnOpenFl.Enabled = True
            Case Else
                mnOpenFl.Enabled = True
        End Select
    End Sub
    Private Sub mnOpenFl_Click(sender As Object, e As EventArgs) Handles mnOpenFl.Click
        Select Case _FileType
            'case Text file
            Case ".txt", ".ini", ".cfg"
                ' Text and image previews hide the browser and fill its area; cmdOk or cmdCancel
                ' hides them again.
                SplitContainer2.Visible = False
                txtFileView.Dock = DockStyle.Fill
                txtFileView.Visible = True
                ViewTextFile()
                'Case Images file
            Case ".bmp", ".jpg", ".gif", ".png"
                SplitContainer2.Visible = False
                picFileView.Dock = DockStyle.Fill
                picFileView.Visible = True
                ViewPictureFile()
                'Windows can open this file type with associated program
            Case Else
                System.Diagnostics.Process.Start(_SelectedFile)
        End Select
    End Sub
End Class
