' Dialog that gathers the settings for a new project: destination folder, file name, CPU model,
' ROM version and an ID from 1 to 255. The CPU list comes from enum names, and each CPU choice
' refills the ROM list from .dsc files in GL.RutaApp and shows a matching image. The identify
' button opens FormBuscaPlcMini, whose ID_Modelo event preselects ID, CPU and ROM. When validation
' passes the dialog closes with OK, and the caller reads the controls, with txtRuta then ending in
' a backslash.
Imports System.IO
Imports ClassInstDesc

Public Class FormNewProject
    Private _Focus As Integer

    ''' <summary>
    ''' Declared WithEvents so frmBusMin_ID_Modelo receives ID_Modelo while the search dialog is
    ''' open; a new instance is assigned on each identify click.
    ''' </summary>
    Public WithEvents frmBusMin As FormBuscaPlcMini

    Private resources As New System.ComponentModel.ComponentResourceManager(GetType(FormNewProject))

    Dim Language As formnewprojectLang

    Public Sub New()
        InitializeComponent()

        cbCPU.Items.Clear()
        cbCPU.Items.AddRange([Enum].GetNames(GetType(ClassInstDesc.Descriptor.Modelo_Modelos_PLC)))
        cbCPU.Items.Remove("GSM101")
        cbCPU.Items.Remove("NoEs")
        cbCPU.Sorted = True
        ' Setting SelectedIndex raises SelectedIndexChanged, so the ROM list and image are filled
        ' before the form is shown.
        If cbCPU.Items.Count > 0 Then cbCPU.SelectedIndex = 0

        ' Default name is "New_" plus day, month, year and 12-hour time.
        txtNombre.Text = "New_" & Now.ToString("ddMMyyyy_hhmmss")

        Dim i As Integer
        ' Item text is always index plus one, so item "1" is index 0; frmBusMin_ID_Modelo depends
        ' on this by selecting ID - 1.
        For i = 1 To 255
            cbID.Items.Add(i.ToString)
        Next
        cbID.SelectedIndex = 0
    End Sub

    Private Sub FormNewProject_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' The Esc character closes the modal dialog with Cancel.
        If e.KeyChar = ChrW(&H1B) Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub FormNewProject_Load(sender As Object, e As EventArgs) Handles Me.Load
        Language = New formnewprojectLang("en-US")

        ' Doubled backslashes in the stored directory collapse to single ones.
        txtRuta.Text = GL.DirOfLastAccessFile.Replace("\\", "\")

        _Focus = 0
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        'VERIFICA QUE PUEDA CREAR EL ARCHIVO
        'primero verifica que el archivo no exista
        If File.Exists(txtRuta.Text + "\" + txtNombre.Text.Trim & ".cp1") Then
            Dim res As DialogResult
            res = MessageBox.Show(Language.GetString("vb_ProgYaExiste") & vbNewLine & _
                    Language.GetString("vb_ReempAlGuardar"), _
                    txtNombre.Text.Trim & ".cp1", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            If res = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        If txtRuta.Text = "" Then
            MessageBox.Show(Language.GetString("vb_NewProjectElijaDestino"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If txtNombre.Text = "" Then
            MessageBox.Show(Language.GetString("vb_NewProjectElijaNombre"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The check above catches an empty box; this one catches a name of only spaces.
        If txtNombre.Text.Trim = "" Then
            MessageBox.Show(Language.GetString("vb_NewProjectElijaNombre"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        If cbID.SelectedIndex < 0 Then
            MessageBox.Show(Language.GetString("vb_NewProjectElijaID"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If cbROM.SelectedIndex < 0 Then
            MessageBox.Show(Language.GetString("vb_NewProjectElijaROM"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If cbCPU.SelectedIndex < 0 Then
            MessageBox.Show(Language.GetString("vb_NewProjectPLCDescriptor"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If cbCPU.SelectedIndex < cbCPU.Items.Count - 0 Then
            ' A trailing backslash lets the caller join folder and name directly; setting
            ' DialogResult closes the dialog.
            txtRuta.Text &= "\"
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub cmdSearchPath_Click(sender As Object, e As EventArgs) Handles cmdSearchPath.Click
        Dim fbd As New System.Windows.Forms.FolderBrowserDialog()

        fbd.SelectedPath = GL.DirOfLastAccessFile
        fbd.Description = GL.DirOfLastAccessFile

        ' On Cancel, txtRuta keeps its previous value.
        If fbd.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            fbd.Dispose()
            Exit Sub
        End If

        txtRuta.Text = fbd.SelectedPath

        fbd.Dispose()
    End Sub

    Private Sub cbCPU_Click(sender As Object, e As EventArgs) Handles cbCPU.Click
        cbCPU.DroppedDown = True
    End Sub

    Private Sub cbCPU_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCPU.SelectedIndexChanged
        Dim i As Integer
        Dim ar() As String
        Dim s As String

        If cbCPU.SelectedIndex < 0 Then Exit Sub
        s = cbCPU.SelectedItem.ToString
        ' The "otro" entry lets the user pick a descriptor file instead of a listed CPU.
        If s = "otro" Then
            Dim openFile As New OpenFileDialog()
            Dim ar2() As String

            With openFile
                .FileName = ""
                .Filter = (Language.GetString("vb_NewProjectPLCDescriptor")) & "(*.dsc)|*.dsc"
                .InitialDirectory = GL.RutaApp
                .Multiselect = False
                .ReadOnlyChecked = True
                .Title = Language.GetString("vb_NewProjectPLCDescriptor")
                .ValidateNames = True

                If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    .Dispose()
                    Exit Sub
                End If

                'read file selected
                If Not .FileName.StartsWith(GL.RutaApp) Then .Dispose() : Exit Sub
                s = Path.GetFileNameWithoutExtension(Path.GetFileName(.FileName))

                ' The name needs at least two underscores: part 0 becomes the CPU text and part 2
                ' the only ROM entry, so "ABC_x_12" gives CPU "ABC" and ROM "12".
                ar2 = Split(s, "_")

                cbCPU.Text = ar2(0)
                cbROM.Items.Clear()
                ' Items.Add returns the new index, so the added ROM is selected at once.
                cbROM.SelectedIndex = cbROM.Items.Add(ar2(2))
            End With
            openFile.Dispose()
            'carga la imagen del microcontrolador
            picPLC.Image = Nothing
        Else 'si no es otro
            ' The pattern matches every descriptor whose file name begins with the CPU name.
            ar = Directory.GetFiles(GL.RutaApp, s & "*.dsc")

            For i = 0 To ar.Length - 1
                ar(i) = Path.GetFileNameWithoutExtension(Path.GetFileName(ar(i)))
                ' Skips the CPU name plus five characters; for CPU "ABC" the first eight
                ' characters go, so "ABC_0000R12" yields "R12".
                ar(i) = ar(i).Substring(s.Length + 5)
            Next

            'borra el contenido de roms, y carga el array de archivos en el cuadro de versiones de rom del cmp seleccionado
            cbROM.Items.Clear()
            cbROM.Text = ""
            cbROM.Items.AddRange(ar)
            ' The last entry becomes the default ROM.
            If cbROM.Items.Count > 0 Then cbROM.SelectedIndex = cbROM.Items.Count - 1

            'carga la imagen del microcontrolador
            s = "i_" & s & ".png"
            ' The image is looked up by the key "i_<CPU>.png" in imPLCs.
            picPLC.Image = imPLCs.Images.Item(s)
        End If
    End Sub

    Private Sub cbROM_Click(sender As Object, e As EventArgs) Handles cbROM.Click
        cbROM.DroppedDown = True
    End Sub

    Private Sub cbID_Click(sender As Object, e As EventArgs) Handles cbID.Click
        cbID.DroppedDown = True
    End Sub

    Private Sub txtNombre_Click(sender As Object, e As EventArgs) Handles txtNombre.Click
        ' GotFocus already raised the count to 1 and selected all; a click that gave the focus
        ' re-selects, because the click would otherwise place the caret. Later clicks see 2 or
        ' more and leave the selection alone.
        If _Focus = 1 Then
            txtNombre.SelectAll()
        End If
        _Focus += 1
    End Sub

    Private Sub txtNombre_GotFocus(sender As Object, e As EventArgs) Handles txtNombre.GotFocus
        _Focus += 1
        txtNombre.SelectAll()
    End Sub

    Private Sub txtNombre_LostFocus(sender As Object, e As EventArgs) Handles txtNombre.LostFocus
        ' Resetting lets the next focus-by-click select all again.
        _Focus = 0
    End Sub

    'boton identificar
    Private Sub cmdIdent_Click(sender As Object, e As EventArgs) Handles cmdIdent.Click

        ' A fresh search dialog each time, disposed whatever result it returns.
        frmBusMin = New FormBuscaPlcMini

        If frmBusMin.ShowDialog = Windows.Forms.DialogResult.Abort Then
            frmBusMin.Dispose()
        Else
            frmBusMin.Dispose()
        End If

    End Sub

    Private Sub frmBusMin_ID_Modelo(ByVal ID As Byte, ByVal DefROM As String) Handles frmBusMin.ID_Modelo
        'Revisado 30/08/2012

        If ID <= 0 Then ID = 1
        ' ID 1 selects item "1" at index 0.
        cbID.SelectedIndex = ID - 1
        ' DefROM uses the same layout as descriptor names: part 0 is the CPU, part 2 the ROM.
        Dim ar() As String = Split(DefROM, "_")

        'Selecciona el CPU
        Dim indx As Integer = cbCPU.Items.IndexOf(ar(0))
        If indx <= 0 Then indx = 0
        cbCPU.SelectedIndex = indx 'Pone ROM a vacío

        'Selecciona el ROM
        indx = cbROM.Items.IndexOf(ar(2))
        ' An unmatched ROM falls back to the first entry.
        If indx < 0 Then indx = 0
        cbROM.SelectedIndex = indx
    End Sub
End Class
