' Shows a list view of rows and exports them, with a user-chosen set of columns, as an Excel XML
' spreadsheet, as a tab-separated text file or to the clipboard. Checkboxes pick the optional
' columns, and every export path reads them in the same order: the first column, then sub-items 1,
' 3, 4, 5, 6, and the description (sub-item 2) last. MakeLine builds one tab-separated line and is
' shared by the text export, the clipboard export and the selection preview. Files are written to
' My Documents, named after the current project with the extension replaced.
#Region "Imports directives"
Option Strict On
Option Explicit On

Imports System.Text
Imports System.IO
Imports System.Resources

#End Region

Partial Public Class FormInspectEqu

    Private resources As New System.ComponentModel.ComponentResourceManager(GetType(FormInspectEqu))
    ''' <summary>
    ''' Built in the constructor from the idioma setting, so every prompt and status message below
    ''' is looked up by key in the chosen language.
    ''' </summary>
    Private Language As forminspectequLang      'local language

    Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Language = New forminspectequLang(My.Settings.idioma)

    End Sub

    Private Sub FormInspectEqu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Character 27 is the Escape key, so pressing Esc closes the form just like cmdExit.
        If e.KeyChar = CChar(ChrW(27)) Then
            Me.Dispose()
        End If
    End Sub

    Private Sub FormInspectEqu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Dispose()
    End Sub

    Private Sub cmdExpXls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpXls.Click
        ToExcel()
    End Sub

    ''' <summary>
    ''' Builds the whole XML Spreadsheet document as a string in memory and writes it in one call.
    ''' The header row and the item rows are built in a separate string because the Table element
    ''' before them needs the final column and row counts.
    ''' </summary>
    Private Sub ToExcel()
        Dim Itm As Integer
        Dim VeriTxt As String
        Dim Cols As Integer

        ' Math.Max keeps the maximum at 0 when the list is empty instead of -1.
        pb1.Maximum = Math.Max(0, lstvE.Items.Count - 1)
        pb1.Value = 0
        lbInf.Text = ""

        Dim UserDocPath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\"
        ' Only the base name of the project is kept, so a project "C:\Work\Plant.prj" exports to
        ' My Documents\Plant.xls.
        Dim NewFile As String = Path.GetFileNameWithoutExtension(GL.FrmMain.AC.Prj.NombreProyecto) & ".xls"

        ' Declining to overwrite leaves the existing file untouched and returns before anything is
        ' built.
        If File.Exists(UserDocPath & NewFile) Then
            Dim VMsg As String = String.Format(Language.GetString("vb_archivo_existe_reemplazarlo"), NewFile)
            Dim VMsg2 As String = Language.GetString("vb_quiere_reemplazarlo")
            Dim VCaption As String = Language.GetString("vb_reemplazar")
            If MessageBox.Show(VMsg & ControlChars.CrLf & VMsg2, _
                VCaption, _
                MessageBoxButtons.YesNo, _
                MessageBoxIcon.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Dim Encab As String = "<?xml version=""1.0""?>" & ControlChars.CrLf
        Encab &= "<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet""" & ControlChars.CrLf
        Encab &= "xmlns:o = ""urn:schemas-microsoft-com:office:office""" & ControlChars.CrLf
        Encab &= "xmlns:x = ""urn:schemas-microsoft-com:office:excel""" & ControlChars.CrLf
        Encab &= "xmlns:ss = ""urn:schemas-microsoft-com:office:spreadsheet""" & ControlChars.CrLf
        Encab &= "xmlns:html=""http://www.w3.org/TR/REC-html40"">" & ControlChars.CrLf
        Encab &= "<Worksheet ss:Name=""Sheet1"">" & ControlChars.CrLf
        Dim table As String = ""

        ' The header row takes the list view's column captions in the same order as the data cells
        ' below, with the description caption (column 2) last.
        table &= "<Row>" & ControlChars.CrLf
        table &= "<Cell><Data ss:Type=""String"">" & lstvE.Columns(0).Text & "</Data></Cell>" & ControlChars.CrLf
        If chkIndex.Checked Then
            table &= "<Cell><Data ss:Type=""String"">" & lstvE.Columns(1).Text & "</Data></Cell>" & ControlChars.CrLf
        End If
        If chkDir.Checked Then
            table &= "<Cell><Data ss:Type=""String"">" & lstvE.Columns(3).Text & "</Data></Cell>" & ControlChars.CrLf
        End If
        If chkMB.Checked Then
            table &= "<Cell><Data ss:Type=""String"">" & lstvE.Columns(4).Text & "</Data></Cell>" & ControlChars.CrLf
        End If
        If chkTipo.Checked Then
            table &= "<Cell><Data ss:Type=""String"">" & lstvE.Columns(5).Text & "</Data></Cell>" & ControlChars.CrLf
        End If
        If chkBytes.Checked Then
            table &= "<Cell><Data ss:Type=""String"">" & lstvE.Columns(6).Text & "</Data></Cell>" & ControlChars.CrLf
        End If
        If chkDesc.Checked Then
            VeriTxt = lstvE.Columns(2).Text
            table &= "<Cell><Data ss:Type=""String"">" & VeriTxt & "</Data></Cell>" & ControlChars.CrLf
        End If
        table &= "</Row>" & ControlChars.CrLf

        ' Each item's values pass through SecurityElement.Escape, so characters such as < or &
        ' become XML entities and cannot break the markup.
        For Itm = 0 To lstvE.Items.Count - 1
            table &= "<Row>" & ControlChars.CrLf
            table &= "<Cell><Data ss:Type=""String"">" & System.Security.SecurityElement.Escape(lstvE.Items(Itm).Text) & "</Data></Cell>" & ControlChars.CrLf
            If chkIndex.Checked Then
                ' A cell is written only when the item actually has that sub-item, so an item with
                ' fewer sub-items produces a shorter row.
                If lstvE.Items(Itm).SubItems.Count > 1 Then
                    table &= "<Cell><Data ss:Type=""String"">" & System.Security.SecurityElement.Escape(lstvE.Items(Itm).SubItems(1).Text) & "</Data></Cell>" & ControlChars.CrLf
                End If
            End If
            If chkDir.Checked Then
                If lstvE.Items(Itm).SubItems.Count > 3 Then
                    table &= "<Cell><Data ss:Type=""String"">" & System.Security.SecurityElement.Escape(lstvE.Items(Itm).SubItems(3).Text) & "</Data></Cell>" & ControlChars.CrLf
                End If
            End If
            If chkMB.Checked Then
                If lstvE.Items(Itm).SubItems.Count > 4 Then
                    table &= "<Cell><Data ss:Type=""String"">" & System.Security.SecurityElement.Escape(lstvE.Items(Itm).SubItems(4).Text) & "</Data></Cell>" & ControlChars.CrLf
                End If
            End If
            If chkTipo.Checked Then
                If lstvE.Items(Itm).SubItems.Count > 5 Then
                    table &= "<Cell><Data ss:Type=""String"">" & System.Security.SecurityElement.Escape(lstvE.Items(Itm).SubItems(5).Text) & "</Data></Cell>" & ControlChars.CrLf
                End If
            End If
            If chkBytes.Checked Then
                If lstvE.Items(Itm).SubItems.Count > 6 Then
                    table &= "<Cell><Data ss:Type=""String"">" & System.Security.SecurityElement.Escape(lstvE.Items(Itm).SubItems(6).Text) & "</Data></Cell>" & ControlChars.CrLf
                End If
            End If
            If chkDesc.Checked Then
                ' With the comment option on, txtComent is prepended to the description, e.g.
                ' "Note: " and "Pump" give "Note: Pump".
                VeriTxt = ""
                If chkComent.Checked Then
                    VeriTxt = txtComent.Text
                End If
                If lstvE.Items(Itm).SubItems.Count > 2 Then
                    VeriTxt &= lstvE.Items(Itm).SubItems(2).Text
                    table &= "<Cell><Data ss:Type=""String"">" & System.Security.SecurityElement.Escape(VeriTxt) & "</Data></Cell>" & ControlChars.CrLf
                End If
            End If
            table &= "</Row>" & ControlChars.CrLf
        Next

        table &= "</Table>" & ControlChars.CrLf

        ' The count is the always-present first column plus one per checked option; with Index and
        ' Desc checked it is 3.
        Cols = 1
        If chkIndex.Checked Then
            Cols += 1
        End If
        If chkDir.Checked Then
            Cols += 1
        End If
        If chkMB.Checked Then
            Cols += 1
        End If
        If chkTipo.Checked Then
            Cols += 1
        End If
        If chkBytes.Checked Then
            Cols += 1
        End If
        If chkDesc.Checked Then
            Cols += 1
        End If

        ' After the loop Itm is one past the last index, i.e. the item count, so Itm + 1 adds the
        ' header row: 5 items give 6 rows. For an empty list the loop body never runs, Itm stays
        ' 0, and the count is 1.
        Encab &= "<Table ss:ExpandedColumnCount=""" & Cols.ToString & """ ss:ExpandedRowCount=""" & (Itm + 1).ToString & """ x:FullColumns=""1"" x:FullRows=""1"">" & ControlChars.CrLf
        Encab &= table
        Encab &= "</Worksheet>" & ControlChars.CrLf
        Encab &= "</Workbook>" & ControlChars.CrLf

        Try
            ' WriteAllText writes UTF-8, which matches the XML declaration above that names no
            ' encoding. On failure only a message box appears and lbInf stays blank.
            System.IO.File.WriteAllText(UserDocPath & NewFile, Encab)
            lbInf.Text = String.Format(Language.GetString("vb_exportado_mis_doc"), NewFile)
        Catch excpt As Exception
            MessageBox.Show(excpt.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Puts on the clipboard the same tab-separated text that the text-file export writes.
    ''' </summary>
    Private Sub cmdExpClp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpClp.Click

        Dim SData As String = Exportar_a_texto()
        Clipboard.SetText(SData)

        lbInf.Text = Language.GetString("vb_copiado_portap")

    End Sub


    ''' <summary>
    ''' Follows the same overwrite prompt as the Excel export but writes the MakeLine text to a .txt
    ''' file.
    ''' </summary>
    Private Sub cmdExpTxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpTxt.Click

        pb1.Maximum = Math.Max(0, lstvE.Items.Count - 1)
        pb1.Value = 0
        lbInf.Text = ""

        Dim UserDocPath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\"
        Dim NewFile As String = Path.GetFileNameWithoutExtension(GL.FrmMain.AC.Prj.NombreProyecto) & ".txt"

        If File.Exists(UserDocPath & NewFile) Then
            Dim VMsg As String = String.Format(Language.GetString("vb_archivo_existe_reemplazarlo"), NewFile)
            Dim VMsg2 As String = Language.GetString("vb_quiere_reemplazarlo")
            Dim VCaption As String = Language.GetString("vb_reemplazar")
            If MessageBox.Show(VMsg & ControlChars.CrLf & VMsg2, _
                VCaption, _
                MessageBoxButtons.YesNo, _
                MessageBoxIcon.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Dim table As String = Exportar_a_texto()

        Try
            Dim standardOutput As StreamWriter
            ' False truncates any existing file rather than appending, and Encoding.Default writes
            ' in the system's ANSI code page rather than UTF-8.
            standardOutput = New StreamWriter(UserDocPath & NewFile, False, System.Text.Encoding.Default)
            standardOutput.Write(table)
            standardOutput.Close()

            lbInf.Text = String.Format(Language.GetString("vb_exportado_mis_doc"), NewFile)
        Catch excpt As Exception
            MessageBox.Show(excpt.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Concatenates MakeLine for each item, each followed by CrLf, and moves the progress bar to
    ''' the current index so it ends at Count - 1, its maximum.
    ''' </summary>
    Private Function Exportar_a_texto() As String

        Dim Itm As Integer
        Dim Line As String

        pb1.Maximum = Math.Max(0, lstvE.Items.Count - 1)
        pb1.Value = 0
        lbInf.Text = ""

        Dim SData As String = ""


        For Itm = 0 To lstvE.Items.Count - 1
            Line = MakeLine(Itm)
            SData &= Line & ControlChars.CrLf

            pb1.Value = Itm
        Next
        Return SData

    End Function

    ''' <summary>
    ''' Previews the first selected row exactly as it would be exported, and shows its zero-based
    ''' index in the status label.
    ''' </summary>
    Private Sub lstvE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstvE.SelectedIndexChanged
        If lstvE.SelectedIndices.Count = 0 Then
            Return
        End If
        Dim mLine As String = MakeLine(lstvE.SelectedIndices(0))
        txtSelItm.Text = mLine
        lbInf.Text = Language.GetString("vb_item_fila") & lstvE.SelectedIndices(0).ToString
    End Sub

    ''' <summary>
    ''' The comment prefix is only applied to the description column, so its checkbox is usable only
    ''' while that column is exported.
    ''' </summary>
    Private Sub chkDesc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDesc.CheckedChanged
        chkComent.Enabled = chkDesc.Checked
    End Sub

    ''' <summary>
    ''' Returns the tab-separated line for item Ix, with fields in the same order as the Excel
    ''' cells, or Nothing for a negative index. Unlike ToExcel it does not check SubItems.Count, so
    ''' each checked column's sub-item must exist on the item.
    ''' </summary>
    Private Function MakeLine(ByVal Ix As Integer) As String

        If Ix < 0 Then
            Return Nothing
        End If

        Dim Line As String
        Line = lstvE.Items(Ix).Text
        ' An item whose text starts with "--- " is returned as its bare text, with no tab fields,
        ' whatever boxes are checked; the Excel export has no such rule.
        If lstvE.Items(Ix).Text.StartsWith("--- ") Then
            Return Line
        End If
        If chkIndex.Checked Then
            Line &= ControlChars.Tab & lstvE.Items(Ix).SubItems(1).Text
        End If
        If chkDir.Checked Then
            Line &= ControlChars.Tab & lstvE.Items(Ix).SubItems(3).Text
        End If
        If chkMB.Checked Then
            Line &= ControlChars.Tab & lstvE.Items(Ix).SubItems(4).Text
        End If
        If chkTipo.Checked Then
            Line &= ControlChars.Tab & lstvE.Items(Ix).SubItems(5).Text
        End If
        If chkBytes.Checked Then
            Line &= ControlChars.Tab & lstvE.Items(Ix).SubItems(6).Text
        End If
        If chkDesc.Checked Then
            Line &= ControlChars.Tab
            If chkComent.Checked Then
                Line &= txtComent.Text
            End If
            Line &= lstvE.Items(Ix).SubItems(2).Text
        End If

        Return Line

    End Function

    ''' <summary>
    ''' A failure to set the clipboard is only written to the debug output and not reported to the
    ''' user.
    ''' </summary>
    Private Sub cmdSel2Clip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSel2Clip.Click
        Try
            Clipboard.SetText(txtSelItm.Text)
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

    Private Sub mnCopiarNombreEqu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnCopiarNombreEqu.Click
        If lstvE.SelectedIndices.Count = 0 Then
            Exit Sub
        End If

        Clipboard.SetText(lstvE.Items(lstvE.SelectedIndices(0)).Text)
    End Sub

    ''' <summary>
    ''' The copy-name menu entry is enabled only while a row is selected; the click handler repeats
    ''' the check.
    ''' </summary>
    Private Sub cmsLstEQU_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsLstEQU.Opening
        If lstvE.SelectedIndices.Count = 0 Then
            mnCopiarNombreEqu.Enabled = False
        Else
            mnCopiarNombreEqu.Enabled = True
        End If
    End Sub
End Class
