' Provides an on-screen calculator and several tool-menu handlers for the main MDI form frmEdit.
' Each calculator button carries a Tag string that btn_0_Click uses to choose an action on the
' expression box txtEval. DtcNum finds the number around the caret, and txtEval_get_last_val finds
' the number at the end of the text. CalcMem holds a memory value across clicks, and its indicator
' label shows while that value is non-zero. The menu handlers act on the active editor child,
' often through the shared AC field, and read settings from GL.
Imports System.Reflection
Imports System.Threading
Imports ICSharpCode.TextEditor
Imports ICSharpCode.TextEditor.Document
Imports ICSharpCode.TextEditor.Actions
Imports ICSharpCode.TextEditor.Util


Partial Public Class frmEdit
    Inherits System.Windows.Forms.Form

#Region "Calculadora"

    ''' <summary>
    ''' One handler serves every calculator button; the button's Tag string selects the action, and
    ''' a Tag that matches no case only returns focus to txtEval.
    ''' </summary>
    Private Sub btn_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_to_mem.Click, btn_sqr.Click, btn_rgt.Click, btn_pi.Click, btn_pa2.Click, btn_pa1.Click, btn_pow.Click, btn_p.Click, btn_msub.Click, btn_mr.Click, btn_mplus.Click, btn_mm.Click, btn_mc.Click, btn_mas.Click, btn_mul.Click, btn_lft.Click, btn_log10.Click, btn_log.Click, btn_e.Click, btn_div.Click, btn_eq.Click, btn_ce.Click, btn_c.Click, btn_9.Click, btn_8.Click, btn_7.Click, btn_6.Click, btn_5.Click, btn_4.Click, btn_3.Click, btn_2.Click, btn_1x.Click, btn_1.Click, btn_res.Click, btn_0.Click

        Dim nValue As String = sender.tag

        ' The caret and number bounds are taken once, before any edit, so every case below works
        ' from positions in the unchanged text.
        Dim Dts() As Integer = DtcNum()

        Select Case nValue
            ' SelectedText replaces any selection, so a typed key overwrites the highlighted text
            ' or is inserted at the caret.
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "+", "-", "*", "/", "(", ")", "^"
                'Meter el valor en la posición del cursor
                txtEval.SelectedText = nValue
            Case "sqrt", "log", "log10"
                ' The text becomes the part before the number followed by name(number): "2+35"
                ' with the caret at 4 gives "2+" & "sqrt(35)".
                Dim Expr As String = txtEval.Text.Substring(0, Dts(0))
                Expr &= nValue & "(" & txtEval.Text.Substring(Dts(0), Dts(1) - Dts(0)) & ")"
                txtEval.Text = Expr
                ' The caret moves right by the function name plus "(", which places it before ")":
                ' 4+1+4 = 9 in "2+sqrt(35)".
                txtEval.SelectionStart = Dts(2) + 1 + nValue.Length
            Case "m+"
                'SUMAR a la memoria
                nValue = txtEval_get_last_val()
                ' Val reads "." as the decimal point whatever the culture; an empty result leaves
                ' the memory unchanged.
                If nValue <> "" Then CalcMem += Val(nValue)
                ' The indicator label shows only while the memory holds a non-zero value.
                lbCalc_mem_nz.Visible = Not (CalcMem = 0)
            Case "m-"
                'Restar a la memoria
                nValue = txtEval_get_last_val()
                If nValue <> "" Then CalcMem -= Val(nValue)
                lbCalc_mem_nz.Visible = Not (CalcMem = 0)
            Case "="
                'Evaluar
                txtEval.EvaluateNow()
            Case "c"
                'Clear
                txtEval.Text = ""
            Case "ce"
                'Borrar último carácter
                Try
                    ' This removes the last character whatever the caret position; on empty text
                    ' Substring raises, the Catch swallows it, and nothing changes.
                    txtEval.Text = txtEval.Text.Substring(0, txtEval.TextLength - 1)
                Catch ex As Exception
                End Try

            Case "±"
                ' Dts(3) is -1 when the caret touches no digits, and then the sign is left alone.
                If Dts(3) >= 0 Then
                    If Dts(4) = 1 Then
                        'Convertir en positivo
                        If Dts(3) = 1 Then
                            ' A sign with its number starting at 1 means the "-" is at index 0, so
                            ' dropping the first character makes the number positive.
                            txtEval.Text = txtEval.Text.Substring(1, txtEval.Text.Length - 1)

                        Else
                            ' Otherwise the "-" just before the number is replaced by "+", so
                            ' "2*-3" becomes "2*+3".
                            txtEval.SelectionStart = Dts(3) - 1
                            txtEval.SelectionLength = 1
                            txtEval.SelectedText = "+"
                        End If
                    Else
                        'Convertir en negativo
                        If Dts(3) = 1 Then
                            ' The "-" is inserted at the start of the number, at index 1.
                            txtEval.SelectionStart = Dts(3)
                            txtEval.SelectedText = "-"
                        ElseIf Dts(3) > 0 AndAlso txtEval.Text.Substring(Dts(3) - 1, 1) = "+" Then
                            ' A "+" just before the number is swapped for "-" rather than
                            ' producing "+-".
                            txtEval.SelectionStart = Dts(3) - 1
                            txtEval.SelectionLength = 1
                            txtEval.SelectedText = "-"
                        Else
                            ' With no sign before it, including a number at index 0, "-" is
                            ' inserted in front of the number.
                            txtEval.SelectionStart = Dts(3)
                            txtEval.SelectedText = "-"
                        End If
                    End If
                    ' Clearing the selection stops the next typed key from overwriting the
                    ' character just changed.
                    txtEval.SelectionLength = 0
                End If
            Case "to_mem"
                'Almacenar valor en la memoria (establecer la memoria)
                nValue = txtEval_get_last_val()
                If nValue <> "" Then CalcMem = Val(nValue)
                lbCalc_mem_nz.Visible = Not (CalcMem = 0)
            Case "mc"

                'Borrar la memoria
                CalcMem = 0
                lbCalc_mem_nz.Visible = Not (CalcMem = 0)
            Case "mr"
                'Memoria Leer
                nValue = CalcMem.ToString
                ' ToString follows the current culture, so a comma decimal separator becomes "."
                ' to match the other values inserted here.
                nValue = nValue.Replace(",", ".")
                If txtEval.SelectionLength > 0 Then
                    txtEval.SelectedText = nValue
                Else
                    txtEval.SelectedText = nValue
                End If

            Case "1x"
                'Calcular la inversa
                txtEval.EvaluateNow()
                txtEval.Text = "1/" & txtEval.Text
                txtEval.EvaluateNow()
            Case "pi"
                'Pegar el pi
                txtEval.SelectedText = "3.14159265358979"
            Case "e"
                txtEval.SelectedText = "2.71828182845905"
            Case "."
                txtEval.SelectedText = "."
            Case "◄"
                'Mover a la izquierda
                Dts(2) -= 1
                ' The caret moves one place left and stops at 0.
                If Dts(2) < 0 Then Dts(2) = 0
                txtEval.SelectionStart = Dts(2)
            Case "►"
                'Mover a la derecha
                Dts(2) += 1
                ' Moving right stops at TextLength, the position after the last character.
                If Dts(2) >= txtEval.TextLength Then Dts(2) = txtEval.TextLength
                txtEval.SelectionStart = Dts(2)
        End Select
        ' Focus goes back to the box so the keyboard keeps working after a button click.
        txtEval.Focus()
    End Sub

    ''' <summary>
    ''' Returns five values: {start of digits, end of digits, caret, start or -1, 1 if a "-" comes
    ''' before the digits}. For example, "7*-12.5" with the caret at 5 gives {3,7,5,3,1}.
    ''' </summary>
    Private Function DtcNum() As Integer()
        'Devuelve: InicioValor, finValor, PuntoInsercion original, InicioValor o -1, SignoNegativo
        Dim PuntoInsercion As Integer = txtEval.SelectionStart
        Dim i As Integer
        Dim FinNum As Integer

        Dim ResNum(4) As Integer
        Dim NoNum As Integer = 0
        ResNum(4) = 0
        'Contar números hacia la derecha
        Dim ValueR As String
        FinNum = PuntoInsercion
        ' The scan right accepts only digits and "."; the scan left below also accepts ",".
        Do Until FinNum >= txtEval.TextLength
            ValueR = txtEval.Text.Substring(FinNum, 1)
            Select Case ValueR
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "."
                    FinNum += 1
                Case Else
                    Exit Do
            End Select
        Loop
        'Contar números hacia la izquierda
        Dim ValueL As String
        i = PuntoInsercion
        ' The scan left stops on the first character that is not part of the number. A "-" sets
        ' the sign flag, while a "+" or any other character leaves it 0; in each case i stays just
        ' after that character.
        Do Until i = 0
            ValueL = txtEval.Text.Substring(i - 1, 1)
            Select Case ValueL
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", ".", ","
                Case "-"
                    'Tiene signo negativo
                    ResNum(4) = 1 'Cambio de String(3) a Integer(4). Signo
                    Exit Do
                Case "+"
                    ResNum(4) = 0 'Cambio de String(3) a Integer(4). Signo
                    Exit Do
                Case Else
                    Exit Do
            End Select
            i -= 1
        Loop
        ResNum(0) = i
        ResNum(1) = FinNum
        ResNum(2) = PuntoInsercion
        ' When no digit lies on either side of the caret, start equals end. For "2+" with the
        ' caret at 2 this gives -1 in slot 3.
        If i >= FinNum Then
            ResNum(3) = -1
        Else
            ResNum(3) = i 'Cambio de String(2) a Integer(3). Punto de inserción
        End If
        Return ResNum
    End Function

    ''' <summary>
    ''' Returns the trailing run of digits and "." at the end of the text, with a "-" that acts as
    ''' its sign, so "2*-3.5" gives "-3.5". It returns "" when the text is empty or ends in any
    ''' other character.
    ''' </summary>
    Private Function txtEval_get_last_val() As String
        Dim i As Integer
        ' With Exit For, i stops on the first character from the right that is not a digit or ".";
        ' if there is none, the loop leaves i at -1 and the whole text is returned.
        For i = txtEval.Text.Length - 1 To 0 Step -1
            Dim cr As String = txtEval.Text.Substring(i, 1)
            If Not (IsNumeric(cr) OrElse cr = ".") Then Exit For
        Next
        If i >= 0 AndAlso txtEval.Text.Substring(i, 1) = "-" Then
            ' A "-" counts as a sign only at index 0 or after a character that cannot end an
            ' operand, so "5-3" gives "3" and "2*-3" gives "-3".
            If i = 0 OrElse "0123456789.)".IndexOf(txtEval.Text.Substring(i - 1, 1)) < 0 Then i -= 1
        End If
        Dim tx As String = ""

        Try
            tx = txtEval.Text.Substring(i + 1)

        Catch ex As Exception
        End Try
        Return tx
    End Function

    Private Sub txtEval_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEval.TextChanged
    End Sub


    Private Sub txtEval_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEval.KeyPress

    End Sub

    Private Sub txtEval_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEval.KeyUp
    End Sub

    Private Sub txtEval_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEval.KeyDown
    End Sub

#End Region

    Private Sub mnExpansionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnExpansionesToolStripMenuItem.Click
    End Sub

    ''' <summary>
    ''' With no editor open, all three items stay visible but disabled. Otherwise each item is shown
    ''' and enabled only when the active editor's descriptor turns that feature on.
    ''' </summary>
    Private Sub mnExpansionesToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExpansionesToolStripMenuItem.DropDownOpening
        If MdiChildren.Length = 0 Then
            mnExpan.Visible = True
            mnExpan.Enabled = False
            mnGSM.Visible = True
            mnGSM.Enabled = False
            mnExpansionesParalelo.Visible = True
            mnExpansionesParalelo.Enabled = False
            Exit Sub
        End If
        ' ActiveMdiChild is converted to frmEditor by late binding, which assumes every MDI child
        ' is an editor.
        Dim WE As frmEditor = ActiveMdiChild

        mnGSM.Visible = WE.Cmpl.Desc.ParaCmpl.Usa_GSM2
        mnGSM.Enabled = WE.Cmpl.Desc.ParaCmpl.Usa_GSM2

        mnExpan.Visible = (WE.Cmpl.Desc.ParaCmpl.ExpMB <> 0)
        mnExpan.Enabled = (WE.Cmpl.Desc.ParaCmpl.ExpMB <> 0)

        mnExpansionesParalelo.Visible = (WE.Cmpl.Desc.ParaCmpl.ExpPar <> 0)
        mnExpansionesParalelo.Enabled = (WE.Cmpl.Desc.ParaCmpl.ExpPar <> 0)

    End Sub

    Private Sub mnGSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnGSM.Click
        If MdiChildren.Length = 0 Then
            mnGSM.Visible = True
            mnGSM.Enabled = False
        End If

        Dim WE As frmEditor = ActiveMdiChild

        ' The GSM2 object is created the first time it is used and then kept on the editor, so
        ' later clicks reopen the same configuration.
        If IsNothing(WE.GSM2) Then WE.GSM2 = New ClassPLC.ClassGSM2

        WE.GSM2.Configurar()
        ' Changes from the dialog mark the program modified and not compiled, so it must be saved
        ' and compiled again.
        If WE.GSM2.Modificado Then
            WE._Modificado = True
            WE.Cmpl.EstaCompilado = False
            'Actualizar pestaña "General"
            WE.tabCode.TabPages.Item(0).ImageKey = "Save.bmp"
        End If

    End Sub

    Private Sub mnExpansionesParalelo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnExpansionesParalelo.Click
        ' The menu item runs the same handler as the cmdExpP button, passing the button as sender.
        cmdExpP_Click(cmdExpP, Nothing)
    End Sub

    Private Sub frmBusMin_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles frmBusMin.HandleDestroyed

    End Sub

    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click


    End Sub


    Private Sub mnInspeccionarEntornoWinEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnInspeccionarEntornoWinEdit.Click
        If MdiChildren.Length = 0 Then
            Exit Sub
        End If
        ' On Error Resume Next skips any line that fails, so the rest of the report is still
        ' written.
        On Error Resume Next
        ' AC is a form-level field that other handlers here read without setting it, so this
        ' assignment also changes which editor they use.
        AC = ActiveMdiChild

        AC.tabVars.SelectedIndex = 10

        AC.AddCmpMsg("---", True)
        AC.AddCmpMsg(" My.Application.Info.DirectoryPath   : " & My.Application.Info.DirectoryPath & "\", False)
        AC.AddCmpMsg(" fsmProvider.SyntaxModes.Count     : " & CStr(AC.fsmProvider.SyntaxModes.Count), False)
        AC.AddCmpMsg(" .HighlightingDefinitions.Count          : " & CStr(HighlightingManager.Manager.HighlightingDefinitions.Count), False)

        AC.AddCmpMsg(" .GetLastError_ScanDirectory           : " & AC.fsmProvider.GetLastError_ScanDirectory, False)
        AC.AddCmpMsg(" .GetFileSyntaxModeProviderDirectory: " & AC.fsmProvider.GetFileSyntaxModeProviderDirectory, False)

        Dim errores As List(Of String)

        ' The directory-scan errors come back as a list, and each one is written on its own
        ' indented line.
        errores = AC.fsmProvider.GetLastErrorList_ScanDirectory
        AC.AddCmpMsg("---", False)
        AC.AddCmpMsg("Error List ScanDirectory:", False)
        For n As Integer = 0 To errores.Count - 1
            AC.AddCmpMsg("  " & errores(n), False)
        Next

        AC.AddCmpMsg("---", False)

        AC.AddCmpMsg(" LastBinNameSaved : " & GL.LastBinNameSaved, False)
        AC.AddCmpMsg(" LastDescompSaved: " & GL.LastDescompSaved, False)
        AC.AddCmpMsg(" RutaApp               : " & GL.RutaApp, False)
        AC.AddCmpMsg(" RutaAppData        : " & GL.RutaAppData, False)
        AC.AddCmpMsg(" RutaTmp              : " & GL.RutaTmp, False)
        AC.AddCmpMsg(" DescriptorFile         : " & GL.DescriptorFile, False)
        AC.AddCmpMsg(" DirOfLastAccessFile : " & GL.DirOfLastAccessFile, False)
        AC.AddCmpMsg(" Sts.MdiActiva         : " & AC.Text, False)
        AC.AddCmpMsg(" Sts.TipoPLC           : " & GL.Sts.TipoPLC, False)
        AC.AddCmpMsg(" Sts.PermisoDescompilar: " & CStr(GL.Sts.PermisoDescompilar), False)

        ' Normal error handling is restored before the method returns.
        On Error GoTo 0
    End Sub

    Private Sub mnAsociarExtensióncp1ConWinEdit3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAsociarExtensióncp1ConWinEdit3.Click

        Try
            ' Fields are separated by "►". If the helper cannot be started, the message goes to
            ' the status bar instead of propagating. The helper is the one beside the program; in
            ' quotes the task stays one argument with its backslashes.
            Process.Start(My.Application.Info.DirectoryPath & "\AdminExe.exe", """VINCULA_EXT►►cp1►" & _
            My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe►""")
        Catch ex As Exception
            ' Debug.Print writes only in debug builds.
            Debug.Print(ex.Message)
            lbSts.Text = ex.Message
        End Try
    End Sub


    Private Sub mnOcultarVentanaBienvenida_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnOcultarVentanaBienvenida.Click
        'Evitar acción cuando se llama desde CarregaFitxerINI
        If LockF Then Exit Sub

        ' The check mark is toggled here in code, and GL.NoSplash is kept in step with it.
        mnOcultarVentanaBienvenida.Checked = Not mnOcultarVentanaBienvenida.Checked

        GL.NoSplash = mnOcultarVentanaBienvenida.Checked
    End Sub

    Private Sub mnFuncionesAlternativas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnFuncionesAlternativas.Click
        If MdiChildren.Length = 0 Then Exit Sub

        Dim frm As New FormFuncionesAlternativas

        ' The dialog is disposed either way; only a result other than Cancel marks the editor
        ' changed.
        If frm.ShowDialog = DialogResult.Cancel Then
            frm.Dispose()
        Else
            frm.Dispose()
            ' This uses the editor last stored in AC, not the current ActiveMdiChild.
            AC.MekeChanged(0)
        End If

    End Sub


    Private Sub mnEnviarUsandoBaudiosUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnEnviarUsandoBaudiosUsuario.Click

        ' The baud rate comes from the editor's numeric box; CInt rounds a Decimal value to the
        ' nearest whole number.
        Enviar_En_Un_Solo_Click(CInt(AC.nmBaudiosMon.Value), 0)
    End Sub

    Private Sub mnRecibirUsandoBaudiosUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnRecibirUsandoBaudiosUsuario.Click
        Recibir_En_Un_Solo_Click(CInt(AC.nmBaudiosMon.Value))

    End Sub


    Private Sub mnLeerRegistrosDelPLC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnLeerRegistrosDelPLC.Click

        If MdiChildren.Length = 0 Then
            Exit Sub
        End If

        AC = ActiveMdiChild
        ' The port cannot serve the monitor and a read at once. Monitor mode is switched off
        ' first, and the read is queued for tmrTasks to run later.
        If cmdMonitor.Checked Then
            'Terminar con el modo monitor
            cmdMonitor_Click(cmdMonitor, Nothing)
            Dim tsk As s_Task
            ' s_Task is a structure, so tsk can be filled in without New and is enqueued as a
            ' value.
            tsk.Task = e_Tasks.LeerRegistrador
            _Tasks.Enqueue(tsk)
            tmrTasks.Start()
            Exit Sub
        End If

        Dim FLR As New DataLoggerRead.FormDLR()
        FLR.Idioma(My.Settings.idioma)

        ' If the baud value cannot be converted or applied, the method returns without showing the
        ' form.
        Try
            FLR.COM.Baudios = CInt(AC.nmBaudiosMon.Value)
            FLR.cbBaudios.Text = AC.nmBaudiosMon.Value.ToString
        Catch ex As Exception
            Exit Sub
        End Try

        FLR.COM.WhaitForEver = mnIgnorarTiempoDeEsperaEnEnvio.Checked
        ' Serial settings are fixed at no parity and one stop bit; the port and IP values come
        ' from GL.COM.
        FLR.COM.Parity = IO.Ports.Parity.None
        FLR.COM.Puerto = GL.COM.PuertoSerie
        FLR.COM.StopBits = 1
        FLR.COM.IP_Direccion = GL.COM.IP
        FLR.COM.IP_Puerto = GL.COM.IpPort
        FLR.COM.AlargueTiempo = 0

        ' Over Ethernet the baud rate does not apply, so its combo box is disabled.
        If GL.COM.CanalPrg = clsEnviaPrg.e_Canal.Ethernet Then
            FLR.COM.Medio = ClassComMB.ComMB.e_Medios.Ethernet
            FLR.cbBaudios.Enabled = False
        Else
            FLR.COM.Medio = ClassComMB.ComMB.e_Medios.Serie
            FLR.cbBaudios.Enabled = True
        End If

        ' The storage offset comes from the active editor's descriptor, and the PLC address is
        ' fixed at 1.
        FLR.Almacenamiento_Interno_Offset = AC.Cmpl.Desc.ParaCmpl.Almacenamiento_Interno_Offset
        FLR.IdPLC = 1

        ' Show opens the form without blocking, so the editor stays usable while it is open.
        FLR.Show()

    End Sub


    Private Sub mnFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnFile.Click
    End Sub

    Private Sub mnCambiarCodificación_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnCambiarCodificación.Click
    End Sub
End Class
