Imports System.IO
Imports GalnoFen

''' <summary>The program (GalnoFen): its main window as the program starts it.</summary>
<Collection("Forms")>
Public Class ProgramTests

    ' The folder frmEdit_Load takes for its INI and recent list: the user's application data less its last folder.
    Private Shared ReadOnly AppData As String = Path.GetDirectoryName(Microsoft.VisualBasic.FileIO.SpecialDirectories.CurrentUserApplicationData) & Path.DirectorySeparatorChar

    ' The program's thread is STA (its Main's); the window's constructor asks for it.
    Private Shared Sub OnSta(Body As Action)
        ' Err carries an exception out of the worker thread; ExceptionDispatchInfo keeps the
        ' original stack trace when the exception is thrown again on the test's own thread.
        Dim Err As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        ' Everything Body throws is caught on the new thread, because an unhandled exception there
        ' would end the whole test process instead of failing only this test.
        Dim T As New Threading.Thread(Sub()
                                          Try
                                              Body()
                                          Catch ex As Exception
                                              Err = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                                          End Try
                                      End Sub)
        ' The apartment must be set before Start; once the thread runs, it can no longer be
        ' changed.
        T.SetApartmentState(Threading.ApartmentState.STA)
        T.Start()
        ' Join blocks until Body has run to its end, so the test finishes only after the window
        ' has been driven and closed and its files written.
        T.Join()
        ' Throwing the captured exception again turns a failed Assert inside Body into this test's
        ' failure, with Body's stack trace kept.
        If Err IsNot Nothing Then Err.Throw()
    End Sub

    ' The PLC stand-in started, and the program's settings pointing its channel there.
    Private Shared Function PlcEnElCanal(ParamArray Args As String()) As Integer
        ' StartPlc returns the port the PLC listens on; the arguments are passed through to it
        ' unchanged, such as "--id" "3" or "--counter" "0" in the tests below.
        Dim Port As Integer = StartPlc(Args)
        ' The INI is written whole before the window starts, replacing any left by an earlier
        ' test, because frmEdit_Load reads it at start; CanalProg=1 with the IP and port selects
        ' Ethernet to that port.
        File.WriteAllText(AppData & "WinEdit.ini", "[Cfg]" & vbCrLf & "CanalProg=1" & vbCrLf & "IP=127.0.0.1" & vbCrLf & "IpPort=" & Port & vbCrLf & "Update_CheckEneble=0" & vbCrLf)
        Return Port
    End Function

    ' Tools > Canal Programación: Ethernet to 127.0.0.1 and Port.
    Private Shared Sub CanalEthernet(F As frmEdit, Port As Integer)
        ' The answer is given before the menu click, because the click shows FormCanalProg and
        ' returns only once the dialog has closed; the port is narrowed to UShort, which every
        ' port the tests use fits.
        Answer(Of FormCanalProg)(Sub(D)
                                     D.opEthernet.Checked = True
                                     D.IP = "127.0.0.1"
                                     D.IpPort = CUShort(Port)
                                     D.cmdOK.PerformClick()
                                 End Sub)
        F.mnCanalProgramación.PerformClick()
    End Sub

    Private Shared Function Start() As frmEdit
        ' Each call builds a new main window; its Load reads the INI and recent list written by
        ' the test beforehand.
        Dim F As New frmEdit
        F.Show()
        ' DoEvents runs the messages queued by Show and Load, so the menus and status bar are in
        ' their started state before the test clicks anything.
        Application.DoEvents()
        Return F
    End Function

    <Fact>
    Public Sub TheMainWindowStartsWithItsIniAndRecentListAndSavesThemOnClose()
        ' Each Fact only hands its body to OnSta; the body then runs on its own STA thread, where
        ' the window can be built.
        OnSta(AddressOf StartsWithItsIni)
    End Sub

    Private Sub StartsWithItsIni()
        ' The INI and the recent list are written before the window exists, in the folder
        ' frmEdit_Load reads them from, so the window starts with exactly these settings.
        Dim Ini As String = AppData & "WinEdit.ini"
        ' GetTempFileName creates an empty file, so the recent entry points at a file that exists
        ' when the list is read.
        Dim Recent As String = Path.GetTempFileName()
        File.WriteAllText(Ini, "[Cfg]" & vbCrLf & "IP=127.0.0.1" & vbCrLf & "CanalProg=1" & vbCrLf & "IniciarMaximizado=1" & vbCrLf & "Update_CheckEneble=0" & vbCrLf)
        ' A recent-list line holds the path, a date and a time, separated by tabs; one line gives
        ' one entry.
        File.WriteAllText(AppData & "Recientes.ini", Recent & vbTab & "01/01/2026" & vbTab & "10:00" & vbCrLf)

        Dim F As frmEdit = Start()
        ' GL is shared by every window the tests start; tests in the "Forms" collection run one
        ' after another, so FrmMain is this window while the body runs.
        Assert.Same(F, GL.FrmMain)
        Assert.Equal("127.0.0.1", GL.COM.IP)
        Assert.Equal("Ethernet", F.ddCom.Text)
        Assert.True(F.mnIniciarMaximizadoToolStripMenuItem.Checked)
        ' With a single line in the list, only the first recent item is filled, with the path in
        ' its Tag, and the second stays hidden.
        Assert.Equal(Recent, F.mnLastFile1.Tag)
        Assert.False(F.mnLastFile2.Visible)

        ' Help > About shows the program's title and version.
        Dim About As String = Nothing
        ' The answer reads the title and version labels and closes the form itself, so the menu
        ' click returns; About is checked afterwards.
        Answer(Of FormLic)(Sub(D)
                               About = D.ApplicationTitle.Text & " " & D.Version.Text
                               D.Close()
                           End Sub)
        F.AboutToolStripMenuItem.PerformClick()
        Assert.Equal("WinEdit Version 3.0.0.0", About)
        ' Its Close label and Esc close it, and the main window answers again.
        Answer(Of FormLic)(Sub(D) GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(D.Label1, {EventArgs.Empty}))
        F.AboutToolStripMenuItem.PerformClick()
        Assert.True(F.Enabled)
        Answer(Of FormLic)(Sub(D) GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(D, {New KeyPressEventArgs(Chr(27))}))
        F.AboutToolStripMenuItem.PerformClick()
        Assert.True(F.Enabled)
        ' Help opens the help window on the shipped index page.
        F.HelpToolStripButton.PerformClick()
        ' The help window becomes the active MDI child, so F.AC is the help window here, titled
        ' "HLP", and its browser is shown.
        Assert.Equal("HLP", F.AC.Text)
        Assert.True(F.AC.wbHlp.Visible)
        Assert.True(File.Exists(Path.Combine(GL.RutaApp, "Ayuda", "index.htm")))
        ' Its search box: a name no page has gives the not-found page, a beginning several have lists them.
        F.txtHlpNavigate.Text = "zzz"
        F.cmdHlpGo.PerformClick()
        Assert.Contains("<h1>zzz</h1>", File.ReadAllText(GL.RutaTmp & "tmp.htm"))
        F.txtHlpNavigate.Text = "found"
        F.cmdHlpGo.PerformClick()
        Assert.Contains("found_list_pt</a>", File.ReadAllText(GL.RutaTmp & "tmp.htm"))
        ' It closes as it is, with nothing to save.
        F.AC.Close()
        Assert.Empty(F.MdiChildren)
        ' The option was checked from IniciarMaximizado=1; this click clears it, and Close saves
        ' it as 0.
        F.mnIniciarMaximizadoToolStripMenuItem.PerformClick()
        ' The status bar's channel list: a serial port chosen there becomes the channel, and is saved.
        F.ddCom.PerformClick()
        Assert.Equal("Ethernet", F.ddCom.DropDownItems.Cast(Of ToolStripItem).Last.Text)
        F.ddCom.DropDownItems.Add("COM7").PerformClick()
        Assert.Equal(clsEnviaPrg.e_Canal.Serie, GL.COM.CanalPrg)
        ' Close writes the INI: the number taken from "COM7" as PuertoSerie=7, the option as 0 and
        ' the IP kept, and it writes the recent list again with the same first entry.
        F.Close()
        Dim Saved As String = File.ReadAllText(Ini)
        Assert.Contains("PuertoSerie=7", Saved)
        Assert.Contains("IniciarMaximizado=0", Saved)
        Assert.Contains("IP=127.0.0.1", Saved)
        Assert.StartsWith(Recent & vbTab, File.ReadAllText(AppData & "Recientes.ini"))
    End Sub

    <Fact>
    Public Sub TheLanguageMenuChangesTheSettingAndTheMessages()
        OnSta(AddressOf LanguageMenu)
    End Sub

    Private Sub LanguageMenu()
        Dim F As frmEdit = Start()
        ' Language is a private field read through reflection; the lambda reads it again at each
        ' call, so it sees whatever object the field holds after each language click.
        Dim Lang = Function() CType(GetType(frmEdit).GetField("Language", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F), frmeditLang)
        ' Each language item changes the saved idioma setting and the messages; "vb_Si" gives
        ' "Si", "Sim" and "Yes" in turn, and English sets the setting back to "en-US".
        F.mnEspañol.PerformClick()
        Assert.Equal("es-AR", GalnoFen.My.MySettings.Default.idioma)
        Assert.Equal("Si", Lang().GetString("vb_Si"))
        F.mnPortuguês.PerformClick()
        Assert.Equal("Sim", Lang().GetString("vb_Si"))
        F.mnEnglish.PerformClick()
        Assert.Equal("en-US", GalnoFen.My.MySettings.Default.idioma)
        Assert.Equal("Yes", Lang().GetString("vb_Si"))
        F.Close()
    End Sub

    <Fact>
    Public Sub ANewProjectIsSavedAndOpensAgainFromTheRecentList()
        OnSta(AddressOf NewSaveOpen)
    End Sub

    ' File > New (or the command Comando, that asks for a new project) as the user fills it: an instruction-list project P1 in a new folder, with its program text.
    Private Shared Function NewProject(F As frmEdit, Code As String, Optional Ladder As Boolean = False, Optional Comando As Action = Nothing) As String
        ' Each project gets a new GUID-named folder that ends with the separator, so callers build
        ' file paths by plain concatenation, as in Dir & "P1.cp1".
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "prj" & Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(Dir)
        ' The dialog is answered before it is opened below: name P1, the folder without its last
        ' separator, and opLadderWizard or RadioButton2 choosing a ladder or an instruction-list
        ' project.
        Answer(Of FormNewProject)(Sub(D)
                                      D.txtNombre.Text = "P1"
                                      D.txtRuta.Text = Dir.TrimEnd(Path.DirectorySeparatorChar)
                                      D.opLadderWizard.Checked = Ladder
                                      D.RadioButton2.Checked = Not Ladder
                                      D.cmdOK.PerformClick()
                                  End Sub)
        ' Comando lets a test reach the same dialog through another command, such as receiving
        ' from the PLC or the search window's new-project button; otherwise File > New opens it.
        If Comando Is Nothing Then F.mnNewWin.PerformClick() Else Comando()
        ' Code is typed only into an instruction-list page opened by File > New; a ladder project
        ' has no text page, and a project opened by Comando gets its content from that command.
        If Not Ladder And Comando Is Nothing Then F.AC.Rtf1(0).Text = Code
        Return Dir
    End Function

    Private Sub NewSaveOpen()
        ' A first start, with no recent list yet, offers no recent file; after a save, that one.
        File.Delete(AppData & "Recientes.ini")
        Dim F As frmEdit = Start()
        ' Recent entries are the menu items whose names begin with "mnlastfile" and that are
        ' Available; Available is used because an item of a closed menu reports Visible as False.
        Dim Recientes = Function() F.mnLastFile1.Owner.Items.Cast(Of ToolStripItem).Where(Function(M) M.Name.ToLower.StartsWith("mnlastfile") And M.Available)
        Assert.Empty(Recientes())
        Dim Dir As String = NewProject(F, "LD X" & vbCrLf & "OUT Y")
        ' Page 0 is marked changed before Save, as the later tests do whenever the text was set in
        ' code and the project must be written.
        F.AC.MekeChanged(0)
        F.mnSave.PerformClick()
        Assert.Equal({F.mnLastFile1}, Recientes())
        Dim Saved As String = Path.Combine(Dir, "P1.cp1")
        ' The main page is saved under the [Principal] header, its lines joined by CRLF as typed.
        Assert.Contains("[Principal]" & vbCrLf & "LD X" & vbCrLf & "OUT Y", File.ReadAllText(Saved))
        F.AC.Close()
        Assert.Empty(F.MdiChildren)

        ' The recent entry added by the save reopens the project: the title is the file name and
        ' the page text comes back with a CRLF after its last line.
        F.mnLastFile1.PerformClick()
        Assert.Equal("P1.cp1", F.AC.Text)
        Assert.Equal("CP121", F.AC.Prj.CPU)
        Assert.Equal("LD X" & vbCrLf & "OUT Y" & vbCrLf, F.AC.Rtf1(0).Text)
        ' The selected tab's first control is the same editor as Rtf1(0), so the loaded text is on
        ' the page that is shown, and that tab is visible.
        Assert.Same(F.AC.Rtf1(0), F.AC.tabCode.SelectedTab.Controls(0))
        Assert.True(F.AC.tabCode.SelectedTab.Visible)
        F.Close()
    End Sub

    <Fact>
    Public Sub SaveAsAndSaveACopyWriteWhereTheDialogSaysAndOpenReadsItBack()
        OnSta(AddressOf SaveAsCopyOpen)
    End Sub

    Private Sub SaveAsCopyOpen()
        Dim F As frmEdit = Start()
        Dim Dir As String = NewProject(F, "LD X" & vbCrLf & "OUT Y")
        F.AC.MekeChanged(0)
        ' AnswerFile gives the path the next file dialog returns, so Save As writes Otro.cp1 in
        ' the project's folder and the title follows the new name.
        AnswerFile(Dir & "Otro.cp1")
        F.mnSaveAs.PerformClick()
        Assert.True(File.Exists(Dir & "Otro.cp1"))
        Assert.Equal("Otro.cp1", F.AC.Text)
        ' The copy is written, and the window stays on the project.
        AnswerFile(Dir & "Copia.cp1")
        ' Save a copy writes the same text to another file but leaves the project's name and the
        ' window's title on Otro.cp1.
        F.mnSaveCopy.PerformClick()
        Assert.Equal(File.ReadAllText(Dir & "Otro.cp1"), File.ReadAllText(Dir & "Copia.cp1"))
        Assert.Equal("Otro.cp1", F.AC.Prj.NombreProyecto)
        Assert.Equal("Otro.cp1", F.AC.Text)
        F.AC.Close()
        ' The project is closed first, so Open reads the copy into a new window titled with the
        ' copy's name and with the saved page text.
        AnswerFile(Dir & "Copia.cp1")
        F.OpenToolStripMenuItem.PerformClick()
        Assert.Equal("Copia.cp1", F.AC.Text)
        Assert.Equal("LD X" & vbCrLf & "OUT Y" & vbCrLf, F.AC.Rtf1(0).Text)
        ' Saved as and opened again, the project is one entry of the recent list.
        AnswerFile(Dir & "Otro.cp1")
        F.OpenToolStripMenuItem.PerformClick()
        ' Separators are turned into "/" before the comparison, as the list may hold the path with
        ' either kind; Single checks that the save and the reopening made one entry, not two.
        Assert.Single(File.ReadAllLines(AppData & "Recientes.ini"), Function(L) L.Replace("\", "/").StartsWith(Dir & "Otro.cp1" & vbTab))
        F.Close()
    End Sub

    <Fact>
    Public Sub SavingWhereTheProjectCannotBeWrittenSaysSoAndAMissingFolderAsksWhere()
        OnSta(AddressOf SaveErrors)
    End Sub

    Private Sub SaveErrors()
        Dim F As frmEdit = Start()
        Dim Dir As String = NewProject(F, "END")
        F.AC.MekeChanged(0)
        ' A folder where the project's file should go.
        Directory.CreateDirectory(Dir & "P1.cp1")
        F.mnSave.PerformClick()
        Assert.Contains(F.AC.lstCmpl.Items.Cast(Of Object), Function(M) M.ToString.StartsWith("(X)") And M.ToString.Contains(Dir & "P1.cp1"))
        Assert.True(F.AC._Modificado)
        ' With the whole folder gone, Save asks for a place in the file dialog; the answer is a
        ' file in another new folder, the save succeeds there and the modified flag is cleared.
        Directory.Delete(Dir, True)
        Dim Other As String = Path.Combine(Path.GetTempPath(), "prj" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Other)
        AnswerFile(Path.Combine(Other, "P1.cp1"))
        F.mnSave.PerformClick()
        Assert.True(File.Exists(Path.Combine(Other, "P1.cp1")))
        Assert.False(F.AC._Modificado)
        F.Close()
    End Sub

    <Fact>
    Public Sub CompileMakesTheBinaryAndListsItsMessages()
        OnSta(AddressOf Compile)
    End Sub

    Private Sub Compile()
        Dim F As frmEdit = Start()
        ' The operands are names from the model's own tables, so the program needs no declarations
        ' to compile.
        Dim Dir As String = NewProject(F, "LD Digital_Input_0.0" & vbCrLf & "ST Digital_Output_0.0" & vbCrLf & "END")
        F.CompilarToolStripMenuItem.PerformClick()
        ' The compile's messages are passed as the assertion's message, so a failed compile shows
        ' why.
        Assert.True(F.AC._Compilado, String.Join(vbLf, F.AC.lstCmpl.Items.Cast(Of Object)))
        Assert.True(File.Exists(Dir & "cmpl.bin"))
        Assert.NotEmpty(F.AC.lstCmpl.Items)
        ' The last listing (cmpl.dbg): a double click on the ST line goes to that line of the page.
        F.mnVerÚltimaDepuración.PerformClick()
        Dim Listing = F.SeeDbgFile.TextEditor1
        ' Lines of the listing that come from code carry a "#@" tag; the one found is the ST line,
        ' the second of the program.
        Dim StLine As Integer = Split(Listing.Text, vbCrLf).ToList.FindIndex(Function(T) T.Contains("#@") And T.Contains("ST "))
        Listing.ActiveTextAreaControl.JumpTo(StLine)
        F.AC.Rtf1(0).ActiveTextAreaControl.JumpTo(2)
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Listing.ActiveTextAreaControl.TextArea, {EventArgs.Empty})
        Assert.Equal(1, F.AC.Rtf1(0).ActiveTextAreaControl.Caret.Line)
        F.SeeDbgFile.Close()
        F.AC.Rtf1(0).Text = "LD Digital_Input_0.0" & vbCrLf & "FOO 1" & vbCrLf & "END"
        F.AC.Rtf1(0).ActiveTextAreaControl.JumpTo(0)
        F.mnCompilarToolStrip.PerformClick()
        Assert.False(F.AC._Compilado)
        Assert.Contains(F.AC.lstCmpl.Items.Cast(Of Object), Function(M) M.ToString.Contains("FOO"))
        ' The caret is left on the bad line, and a double click on the message brings it back there.
        Assert.Equal(1, F.AC.Rtf1(0).ActiveTextAreaControl.Caret.Line)
        F.AC.Rtf1(0).ActiveTextAreaControl.JumpTo(0)
        Dim Lst As ListBox = F.AC.lstCmpl
        ' The message is found by its text, because the list holds other messages before it.
        Lst.SelectedIndex = Lst.Items.Cast(Of Object).ToList.FindIndex(Function(M) M.ToString.Contains("FOO"))
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Lst, {EventArgs.Empty})
        Assert.Equal(1, F.AC.Rtf1(0).ActiveTextAreaControl.Caret.Line)
        ' Enter on the message does the same.
        F.AC.Rtf1(0).ActiveTextAreaControl.JumpTo(0)
        PressKey(Lst, Keys.Enter)
        Assert.Equal(1, F.AC.Rtf1(0).ActiveTextAreaControl.Caret.Line)
        ' Clearing the modified flag lets Close end without a save question; the later tests do
        ' the same before closing.
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub TheProgramIsSentToThePlcItIsIdentifiedAndTheProgramReceivedBack()
        OnSta(AddressOf SendReceive)
    End Sub

    Private Sub SendReceive()
        Dim Port As Integer = StartPlc()
        ' This INI names no channel, so the channel is set in the dialog afterwards, which is what
        ' the test checks.
        File.WriteAllText(AppData & "WinEdit.ini", "[Cfg]" & vbCrLf & "Update_CheckEneble=0" & vbCrLf)
        Dim F As frmEdit = Start()
        ' The programming channel chosen in its dialog: Ethernet to the stand-in.
        CanalEthernet(F, Port)
        Assert.Equal("Ethernet", F.ddCom.Text)
        Dim Dir As String = NewProject(F, "LD Digital_Input_0.0" & vbCrLf & "ST Digital_Output_0.0" & vbCrLf & "END")
        F.CompilarToolStripMenuItem.PerformClick()
        ' The send runs without blocking the window, so WaitFor polls the messages for the
        ' language's "sent" text and the messages are the assertion's message.
        F.EnviarAlPLCToolStripMenuItem.PerformClick()
        Dim Msgs = Function() String.Join(vbLf, F.AC.lstCmpl.Items.Cast(Of Object))
        Assert.True(WaitFor(Function() Msgs().Contains(F.Language.GetString("vb_Enviado"))), Msgs())
        ' PLC > Interrogate lists what the PLC says of itself.
        F.mnInterrogarToolStripMenuItem.PerformClick()
        Assert.True(WaitFor(Function() Msgs().Contains("(i) CP121") And Msgs().Contains("(i) 01/01/2020"), 10000), Msgs())
        ' Receive is started only once the channel reports it is no longer in use after the
        ' interrogation.
        Assert.True(WaitFor(Function() Not F.COM.EstaEnUso, 5000))
        F.mnRecibirDelPLC.PerformClick()
        ' The received program is saved as P1.bin in the project's folder, and its bytes must
        ' equal the binary the compile wrote.
        Assert.True(WaitFor(Function() File.Exists(Dir & "P1.bin")), Msgs())
        Assert.Equal(File.ReadAllBytes(Dir & "cmpl.bin"), File.ReadAllBytes(Dir & "P1.bin"))
        ' The received program is decompiled into the editor, its operands named by area, address and bit.
        Assert.True(WaitFor(Function() F.AC.Rtf1.Any(Function(R) R IsNot Nothing AndAlso R.Text.Contains("LD i0.0_0_dig") And R.Text.Contains("ST q0_0_dig"))), String.Join("|", F.AC.Rtf1.Select(Function(R) If(R Is Nothing, "-", R.Text))) & Msgs())
        ' Interrogate after the channel moves talks to the new one: no PLC there, and the program says so in the messages, where it stays.
        Dim NoPlc As String = "(X) " & String.Format(F.Language.GetString("vb_no_hay_plc"), "CP121")
        ' FreePort gives a port nothing listens on; clearing the list first lets the Equal check
        ' that the one refusal is the only message.
        CanalEthernet(F, FreePort())
        F.AC.lstCmpl.Items.Clear()
        F.mnInterrogarToolStripMenuItem.PerformClick()
        Assert.Equal(NoPlc, Msgs())
        ' On a serial port (Mono opens none here) the same.
        F.ddCom.DropDownItems.Add("COM7").PerformClick()
        F.AC.lstCmpl.Items.Clear()
        F.mnInterrogarToolStripMenuItem.PerformClick()
        Assert.Equal(NoPlc, Msgs())
        ' Received with no project open, the program goes into a new one.
        CanalEthernet(F, Port)
        F.AC._Modificado = False
        F.AC.Close()
        Dim Nuevo As String = NewProject(F, Nothing, Comando:=AddressOf F.mnRecibirDelPLC.PerformClick)
        Assert.True(WaitFor(Function() File.Exists(Nuevo & "P1.bin")))
        Assert.Equal(File.ReadAllBytes(Dir & "cmpl.bin"), File.ReadAllBytes(Nuevo & "P1.bin"))
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub TheEditMenuSelectsCutsPastesUndoesRedoesAndChangesCaseInThePage()
        OnSta(AddressOf EditMenu)
    End Sub

    Private Sub EditMenu()
        Dim F As frmEdit = Start()
        ' NewProject returns once the page holds "LD X", which the Edit menu then works on.
        NewProject(F, "LD X")
        Dim Page = F.AC.Rtf1(0)
        ' Select all then Cut leaves the page empty with "LD X" on the clipboard; two pastes give
        ' it twice, one Undo takes back only the second and Redo puts it back.
        F.SelectAllToolStripMenuItem.PerformClick()
        F.CutToolStripMenuItem.PerformClick()
        Assert.Equal("", Page.Text)
        F.PasteToolStripMenuItem.PerformClick()
        F.PasteToolStripMenuItem.PerformClick()
        Assert.Equal("LD XLD X", Page.Text)
        F.UndoToolStripMenuItem.PerformClick()
        Assert.Equal("LD X", Page.Text)
        F.RedoToolStripMenuItem.PerformClick()
        Assert.Equal("LD XLD X", Page.Text)
        ' Pasted at the start of a page, Undo gives back the page as it was and Redo pastes again.
        Page.Text = "ST Y"
        ' The clipboard still holds "LD X" from the cut above, and the page set through Text takes
        ' the paste before its text.
        F.PasteToolStripMenuItem.PerformClick()
        Assert.Equal("LD XST Y", Page.Text)
        F.UndoToolStripMenuItem.PerformClick()
        Assert.Equal("ST Y", Page.Text)
        F.RedoToolStripMenuItem.PerformClick()
        Assert.Equal("LD XST Y", Page.Text)
        ' Case and indent of the selection.
        Page.Text = "ld x" & vbCrLf & "st y"
        F.SelectAllToolStripMenuItem.PerformClick()
        ' Upper case turns both lines to capitals; lower case then capitalise gives each word a
        ' capital first letter, as "Ld X" shows.
        F.mnAMayúsculas.PerformClick()
        Assert.Equal("LD X" & vbCrLf & "ST Y", Page.Text)
        F.mnAMinúsculas.PerformClick()
        F.mnCapitalizar.PerformClick()
        Assert.Equal("Ld X" & vbCrLf & "St Y", Page.Text)
        ' Indent puts a tab before each selected line.
        F.mnIdentar.PerformClick()
        Assert.Equal(vbTab & "Ld X" & vbCrLf & vbTab & "St Y", Page.Text)
        ' The page's context menu does the same.
        F.SelectAllToolStripMenuItem.PerformClick()
        ' Cut from the page's context menu and pasted back, the indented text is the same as
        ' before.
        F.AC.mnCortarToolStripMenuItem.PerformClick()
        Assert.Equal("", Page.Text)
        F.AC.mnPegarToolStripMenuItem.PerformClick()
        Assert.Equal(vbTab & "Ld X" & vbCrLf & vbTab & "St Y", Page.Text)
        ' Underlined and negated: a mark under or over each character, none on blanks.
        Page.ActiveTextAreaControl.SelectionManager.SetSelection(New ICSharpCode.TextEditor.TextLocation(1, 0), New ICSharpCode.TextEditor.TextLocation(3, 0))
        F.mnSubrayado.PerformClick()
        Page.ActiveTextAreaControl.SelectionManager.SetSelection(New ICSharpCode.TextEditor.TextLocation(1, 1), New ICSharpCode.TextEditor.TextLocation(5, 1))
        F.mnNegado.PerformClick()
        ' The combining marks U+0332 and U+0305 follow each marked character, and the space
        ' between "St" and "Y" gets none.
        Assert.Equal(vbTab & "L" & ChrW(&H332) & "d" & ChrW(&H332) & " X" & vbCrLf & vbTab & "S" & ChrW(&H305) & "t" & ChrW(&H305) & " Y" & ChrW(&H305), Page.Text)
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub ASubroutinePageIsAddedByNameAndSavedInItsSection()
        OnSta(AddressOf SubroutinePage)
    End Sub

    Private Sub SubroutinePage()
        Dim F As frmEdit = Start()
        ' The main page calls Motor, which the page added below provides.
        Dim Dir As String = NewProject(F, "CAL Motor" & vbCrLf & "END")
        ' The name dialog is a plain Form, so it is answered by its type name "Form": its first
        ' TextBox takes the name and its AcceptButton confirms.
        Answer(Of Form)(Sub(D)
                            D.Controls.OfType(Of TextBox).First.Text = "Motor"
                            CType(D.AcceptButton, Button).PerformClick()
                        End Sub, "Form")
        F.AC.mnAñadirPestaña.PerformClick()
        Assert.Equal({"Main", "Motor"}, F.AC.tabCode.TabPages.Cast(Of TabPage).Select(Function(T) T.Text))
        ' The new page is Rtf1(1), the second tab after Main.
        F.AC.Rtf1(1).Text = "RET"
        ' Renamed, the page's calls follow it.
        Answer(Of FormCambiaNombresSubs)(Sub(D)
                                             ' Cell (0, 0) of the rename grid is the first
                                             ' subroutine's name; the new name goes through the
                                             ' editing control as typing would, and EndEdit
                                             ' commits it before Accept.
                                             D.dgvTabs.CurrentCell = D.dgvTabs(0, 0)
                                             D.dgvTabs.BeginEdit(True)
                                             D.dgvTabs.EditingControl.Text = "Bomba"
                                             D.dgvTabs.EndEdit()
                                             D.cmdAceptar.PerformClick()
                                         End Sub)
        F.AC.mnCambiarNombreTab.PerformClick()
        Assert.Equal("Bomba", F.AC.tabCode.TabPages(1).Text)
        ' The rename changes the call in the main page as well as the tab's title.
        Assert.StartsWith("CAL Bomba", F.AC.Rtf1(0).Text)
        F.mnSave.PerformClick()
        ' Subroutines are saved after a [SUBS] header, each under a section named after it with
        ' its own text.
        Assert.Contains("[SUBS]" & vbCrLf & "[Bomba]" & vbCrLf & "RET", File.ReadAllText(Dir & "P1.cp1"))
        F.Close()
    End Sub

    <Fact>
    Public Sub ANetworkDrawnOnTheLadderPageIsSavedReopenedAndCompiled()
        OnSta(AddressOf LadderDrawn)
    End Sub

    Private Sub LadderDrawn()
        Dim F As frmEdit = Start()
        ' A ladder project is made, so its first tab holds the ladder control Ldr1(0) instead of a
        ' text page.
        Dim Dir As String = NewProject(F, Nothing, True)
        Dim L As ClassLadder.LadderControl = F.AC.Ldr1(0)
        Assert.Same(L, F.AC.tabCode.TabPages(0).Controls(0))
        ' An argument is typed in place: a click on its area, the name, Enter.
        Dim SetArg = Sub(Col As Integer, Arg As Integer, Name As String)
                         L.SeleccionarCelda(New Point(Col, 1))
                         Dim Area As Rectangle = CType(L.LadderGrid(Col, 1).Tag, ClassLadder.LadderControl.CellLink).Areas(Arg)
                         ClickCell(L.LadderGrid, Col, 1, Area.X + 2, Area.Y + 2)
                         L.cbArgs.Text = Name
                         PressKey(L.cbArgs, Keys.Enter)
                     End Sub
        ' Column 1 holds the new network's contact; its name is one of the model's inputs, so
        ' nothing needs declaring.
        SetArg(1, 0, "Digital_Input_0.0")
        ' A coil's new name is declared through FormAddAsEQU, under that name, in the marks table.
        Answer(Of FormAddAsEQU)(Sub(D)
                                    D.opBool.Checked = True
                                    D.cbBit.Text = "0"
                                    D.cmdAdd.PerformClick()
                                End Sub)
        SetArg(9, 0, "Motor")
        ' The contact inserted here sits in column 3 between the first contact and the coil.
        L.SeleccionarCelda(New Point(3, 1))
        L.cmdInsRight.PerformClick()
        ' A contact's new name is declared in the area the user picks (another, then back to the inputs proposed), at the next free word.
        Answer(Of FormAddAsEQU)(Sub(D)
                                    D.RadioButton1.Checked = True
                                    D.RadioButton3.Checked = True
                                    D.opBool.Checked = True
                                    D.cbBit.Text = "0"
                                    D.cmdAdd.PerformClick()
                                End Sub)
        SetArg(3, 0, "Paro")
        ' Inserting a block at column 5 opens FormEditType, answered with TON, whose two arguments
        ' 0 and 100 are then set by SetArg.
        Answer(Of ClassLadder.FormEditType)(Sub(D)
                                                D.lstvVar.Items.Cast(Of ListViewItem).First(Function(I) I.Text = "TON").Selected = True
                                                D.cmdOk.PerformClick()
                                            End Sub)
        L.SeleccionarCelda(New Point(5, 1))
        L.cmdInsBlk.PerformClick()
        SetArg(5, 0, "0")
        SetArg(5, 1, "100")
        ' The coil's declared name is the first row of the marks table grdM.
        Assert.Equal("Motor", CStr(F.AC.grdM.Rows(0).Cells(0).Value))
        ' BlocksToIL(0) turns network 0 into instruction-list text; each instruction carries its
        ' own "#@" tag, and the reopened project must give back the same text.
        Dim Drawn As String = L.BlocksToIL(0)
        Assert.Contains("LD Digital_Input_0.0 #@;0;0;9;0" & vbCrLf & "AND Paro #@;0;0;7;0" & vbCrLf & "TON 0,100 #@;0;0;5;0" & vbCrLf & "ST Motor #@;0;0;1;0", Drawn)
        F.mnSave.PerformClick()
        ' The saved file declares the coil and the contact at the addresses their dialogs gave,
        ' m0.0 and i1.0.
        Assert.Contains("Motor = m0.0", File.ReadAllText(Dir & "P1.cp1"))
        Assert.Contains("Paro = i1.0", File.ReadAllText(Dir & "P1.cp1"))
        F.AC.Close()
        ' The save put the project first in the recent list, so its first entry reopens it.
        F.mnLastFile1.PerformClick()
        Assert.Equal(Drawn, F.AC.Ldr1(0).BlocksToIL(0))
        F.CompilarToolStripMenuItem.PerformClick()
        Dim Msgs As String = String.Join(vbLf, F.AC.lstCmpl.Items.Cast(Of Object))
        Assert.True(F.AC._Compilado, Msgs)
        ' LD, AND, TON with its two constants, ST.
        Assert.Contains("Code: 18 bytes", Msgs)
        Assert.True(File.Exists(Dir & "cmpl.bin"))
        F.Close()
    End Sub

    <Fact>
    Public Sub ALadderErrorIsListedAndLeadsToItsCell()
        OnSta(AddressOf LadderError)
    End Sub

    Private Sub LadderError()
        Dim F As frmEdit = Start()
        NewProject(F, Nothing, True)
        ' The new network's contact and coil (v0, v1) reach the compiler as instruction list, which refuses their word operands.
        F.CompilarToolStripMenuItem.PerformClick()
        Dim Msgs As String = String.Join(vbLf, F.AC.lstCmpl.Items.Cast(Of Object))
        Assert.Contains("LD - v0", Msgs)
        Assert.Contains("ST - v1", Msgs)
        ' A double click on the contact's error selects its cell.
        Dim Lst As ListBox = F.AC.lstCmpl
        ' The ladder's message begins with "Row_", which sets it apart from any other message
        ' holding the same "LD - v0" text.
        Lst.SelectedIndex = Lst.Items.Cast(Of Object).ToList.FindIndex(Function(M) M.ToString.StartsWith("Row_") And M.ToString.Contains("LD - v0"))
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Lst, {EventArgs.Empty})
        Dim L As ClassLadder.LadderControl = F.AC.Ldr1(0)
        ' After the double click, the current cell's first argument is "v0", the contact the error
        ' is about.
        Assert.Equal("v0", L.LdrItmArgs(L.CurrentRow, L.CurrentCol)(0))
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub AMissingRecentFileAndANamelessProjectAreRefusedWithAMessage()
        OnSta(AddressOf Refusals)
    End Sub

    Private Sub Refusals()
        ' The temp file exists when the window reads the recent list, and it is deleted only after
        ' Start, so the entry is shown and its click finds the file gone.
        Dim Gone As String = Path.GetTempFileName()
        File.WriteAllText(AppData & "Recientes.ini", Gone & vbTab & "01/01/2026" & vbTab & "10:00" & vbCrLf)
        Dim F As frmEdit = Start()
        File.Delete(Gone)
        Dim Shown As New List(Of String)
        ' AnswerMessage collects the next message box's text into Shown instead of showing it.
        AnswerMessage(AddressOf Shown.Add)
        F.mnLastFile1.PerformClick()
        ' Exactly one message names the missing file, the entry is hidden and no window opens.
        Assert.Contains(Path.GetFileName(Gone), Shown.Single)
        Assert.False(F.mnLastFile1.Visible)
        Assert.Empty(F.MdiChildren)

        ' A blank name is refused with a message while the dialog stays open; Cancel then closes
        ' it, so two messages in all and still no window.
        Answer(Of FormNewProject)(Sub(D)
                                      D.txtNombre.Text = " "
                                      AnswerMessage(AddressOf Shown.Add)
                                      D.cmdOK.PerformClick()
                                      Assert.True(D.Visible)
                                      D.cmdCancel.PerformClick()
                                  End Sub)
        F.mnNewWin.PerformClick()
        Assert.Equal(2, Shown.Count)
        Assert.Empty(F.MdiChildren)
        ' With no project, the PLC commands that read its baud rate are disabled.
        F.PLCToolStripMenuItem.ShowDropDown()
        Assert.False(F.mnEnviarUsandoBaudiosUsuario.Enabled Or F.mnRecibirUsandoBaudiosUsuario.Enabled)
        F.PLCToolStripMenuItem.HideDropDown()
        F.Close()
    End Sub

    <Fact>
    Public Sub TheMonitorShowsThePlcsValuesInTheShownTable()
        OnSta(AddressOf Monitor)
    End Sub

    Private Sub Monitor()
        ' "--counter" "0" is passed to the PLC process, whose register 0 counts while it runs.
        Dim Port As Integer = PlcEnElCanal("--counter", "0")
        Dim F As frmEdit = Start()
        NewProject(F, "END")
        ' The PLC's inputs 0.0 and 0.2 on (a Modbus write of the register, function 6).
        Dim Reg As Integer = F.AC.Cmpl.Desc.OffsetAreaI
        ' 5 is 1 + 4, bits 0 and 2 of the first input word, so inputs 0.0 and 0.2 read 1 and
        ' inputs 0.1 and 0.3 read 0.
        Registro(Port, Reg, 5)
        ' Tab 2 shows the inputs table grdI, whose column 5 holds the value the monitor reads.
        F.AC.tabVars.SelectedIndex = 2
        F.cmdMonitor.PerformClick()
        Dim Mon = Function(Row As Integer) CStr(F.AC.grdI.Rows(Row).Cells(5).Value)
        Assert.True(WaitFor(Function() Mon(2) = "1"), Mon(0) & Mon(1) & Mon(2))
        Assert.Equal({"1", "0", "1", "0"}, {Mon(0), Mon(1), Mon(2), Mon(3)})
        ' A digit typed on a monitored row writes that value to the PLC through frmInputMonVal.
        F.AC.grdI.CurrentCell = F.AC.grdI.Rows(1).Cells(0)
        Dim Rango As String = Nothing
        Answer(Of frmInputMonVal)(Sub(D)
                                      ' A bit takes 0 or 1 only: a larger value typed is held at 1.
                                      D.nmValor.Text = "5"
                                      Rango = D.nmValor.Minimum & ".." & D.nmValor.Value
                                      D.cmdOK.PerformClick()
                                  End Sub)
        ' OnKeyPress is protected, so the digit is raised on the main window through reflection.
        GetType(Form).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {New KeyPressEventArgs("1"c)})
        Assert.True(WaitFor(Function() Mon(1) = "1"), Mon(1))
        Assert.Equal("0..1", Rango)
        ' The big display follows the selected row.
        F.mnDisplayGrande.PerformClick()
        Assert.True(WaitFor(Function() F.fBigM.lbDisp.Text = "1" And F.fBigM.lbVarName.Text = "Digital_Input_0.1"), F.fBigM.lbDisp.Text)
        ' A counter of the running PLC (the stand-in's register 0 counts while in RUN) moves in the V table.
        Dim R As DataGridViewRow = F.AC.grdV.Rows(F.AC.grdV.Rows.Add())
        R.Cells(0).Value = "Cuenta" : R.Cells(1).Value = "0"
        F.CompilarToolStripMenuItem.PerformClick()
        F.AC.tabVars.SelectedIndex = 0
        ' Val reads only the number at the start of the cell, so an empty cell counts as 0.
        Dim Cuenta = Function() CInt(Val(CStr(R.Cells(5).Value)))
        ' A value typed for it leaves the project compiled: the edit of its name that Mono begins with the key ends unchanged.
        F.AC.grdV.CurrentCell = R.Cells(0)
        F.AC.grdV.BeginEdit(False)
        Answer(Of frmInputMonVal)(Sub(D) D.cmdOK.PerformClick())
        GetType(Form).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {New KeyPressEventArgs("7"c)})
        ' The dialog is accepted as it comes, and the 7 typed reaches the PLC's register, which
        ' the monitor then shows.
        Assert.True(WaitFor(Function() Cuenta() = 7), Cuenta().ToString)
        F.AC.grdV.EndEdit()
        Application.DoEvents()
        ' Ending the name's edit unchanged must leave the compile in place, so RUN runs the
        ' compiled program.
        Assert.True(F.AC.Cmpl.EstaCompilado)
        F.cmdModoRUN.PerformClick()
        Assert.True(WaitFor(Function() Cuenta() > 0))
        Dim First As Integer = Cuenta()
        Assert.True(WaitFor(Function() Cuenta() > First))
        ' Stopped (program mode), the PLC's counter stays where it is.
        F.cmdModoProg.PerformClick()
        ' The sleep lets a count still in flight land before Stopped is read; a rise of more than
        ' one within 1.5 s would mean the PLC still runs.
        Threading.Thread.Sleep(300)
        Dim Stopped As Integer = Cuenta()
        Assert.False(WaitFor(Function() Cuenta() > Stopped + 1, 1500))
        ' A second click turns the monitor off before the window closes.
        F.cmdMonitor.PerformClick()
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub FindReplaceAndGoToLineWorkInThePage()
        OnSta(AddressOf FindAndGoTo)
    End Sub

    Private Sub FindAndGoTo()
        Dim F As frmEdit = Start()
        NewProject(F, "LD X" & vbCrLf & "OUT Y" & vbCrLf & "OUT Z")
        Dim Area = F.AC.Rtf1(0).ActiveTextAreaControl
        Answer(Of DialogFind)(Sub(D)
                                  D.txtSrch.Text = "OUT"
                                  D.OK_Button.PerformClick()
                              End Sub)
        F.mnBuscar.PerformClick()
        Assert.Equal(1, Area.Caret.Line)
        F.mnBuscarSiguiente.PerformClick()
        Assert.Equal(2, Area.Caret.Line)
        ' Go to line counts from 1, so "1" puts the caret on line index 0.
        Answer(Of Form)(Sub(D)
                            D.Controls.OfType(Of TextBox).First.Text = "1"
                            CType(D.AcceptButton, Button).PerformClick()
                        End Sub, "Form")
        F.mnIrALaLínea.PerformClick()
        Assert.Equal(0, Area.Caret.Line)
        ' A line past the end goes to the last one; a find with no match leaves the caret.
        Answer(Of Form)(Sub(D)
                            D.Controls.OfType(Of TextBox).First.Text = "99"
                            CType(D.AcceptButton, Button).PerformClick()
                        End Sub, "Form")
        F.mnIrALaLínea.PerformClick()
        Assert.Equal(2, Area.Caret.Line)
        Answer(Of DialogFind)(Sub(D)
                                  D.txtSrch.Text = "NADA"
                                  D.OK_Button.PerformClick()
                              End Sub)
        F.mnBuscar.PerformClick()
        Assert.Equal(2, Area.Caret.Line)
        ' Replace: whole words only (the X of "OUTX" stays).
        F.AC.Rtf1(0).Text = "LD OUTX" & vbCrLf & "OUT Y"
        Answer(Of DialogFind)(Sub(D)
                                  D.txtSrch.Text = "out"
                                  D.txtRepl.Text = "ST"
                                  D.chkMach.Checked = True
                                  D.OK_Button.PerformClick()
                              End Sub)
        F.mnBuscarYReemplazar.PerformClick()
        Assert.Equal("LD OUTX" & vbCrLf & "ST Y", F.AC.Rtf1(0).Text)
        ' The jump destinations: a double click on one goes to its line.
        F.AC.Rtf1(0).Text = "LD X" & vbCrLf & "Fin:" & vbCrLf & "END"
        Answer(Of FormListaSaltosDst)(Sub(D)
                                          Dim L As ListBox = D.Controls.OfType(Of ListBox).First
                                          L.SelectedItem = "Fin"
                                          GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(L, {EventArgs.Empty})
                                      End Sub)
        F.mnListaDeDestinoDeSaltos.PerformClick()
        Assert.Equal(1, Area.Caret.Line)
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub ASerialBusExpansionFromTheShippedListIsPlacedInTheProject()
        OnSta(AddressOf SerialExpansion)
    End Sub

    Private Sub SerialExpansion()
        Dim F As frmEdit = Start()
        Dim Dir As String = NewProject(F, "END")
        Answer(Of FormExpP)(Sub(D)
                                ' The serial expansions offered come from exps.lst in GL.RutaApp,
                                ' with "No" first.
                                Assert.Equal({"No", "SE8E8S", "SE4EA"}, D.cbSbusExp1.Items.Cast(Of String))
                                D.cbSbusExp1.SelectedItem = "SE8E8S"
                                ' The variable written from, then the one read into.
                                D.cbSBusPlcOrg1.SelectedItem = "AI1"
                                D.cbSBusDst1.SelectedItem = "AI0"
                                ' Two parallel-bus modules: inputs and outputs, then inputs only.
                                D.ComboBox1.SelectedItem = "MD16E16S"
                                D.ComboBox2.SelectedItem = "MD32E"
                                D.cmdOK.PerformClick()
                            End Sub)
        F.cmdExpP.PerformClick()
        ' Opened again and accepted as it stands, before the project is saved.
        Answer(Of FormExpP)(Sub(D) D.cmdOK.PerformClick())
        F.cmdExpP.PerformClick()
        Assert.Equal("SE8E8S", F.AC.ExpS.IO_Exps(0).Name)
        ' The source variable AI1 is stored as a register: OffsetAreaAI + 2.
        Assert.Equal(CShort(F.AC.Cmpl.Desc.OffsetAreaAI + 2), F.AC.ExpS.IO_Exps(0).Writes.Org)
        ' Saved, reopened, and in the compiler's input (models 2 and 1, the rest empty, 2 modules).
        F.mnSave.PerformClick()
        Assert.Contains("[EXP_P]3" & vbTab & "2" & vbTab & "0" & vbTab, File.ReadAllText(Dir & "P1.cp1"))
        F.AC.Close()
        F.mnLastFile1.PerformClick()
        ' Reopened, the two parallel modules are back as the models of slots 0 and 1.
        Assert.Equal({ClassPLC.clsCP22x.e_Modelo_P.P2230, ClassPLC.clsCP22x.e_Modelo_P.P2031}, {F.AC.ExpP(0), F.AC.ExpP(1)})
        ' The dialog opens again on the project's slots and serial module.
        Answer(Of FormExpP)(Sub(D)
                                Assert.Equal({"MD16E16S", "MD32E", "SE8E8S", "AI1", "AI0"}, {D.ComboBox1.SelectedItem, D.ComboBox2.SelectedItem, D.cbSbusExp1.SelectedItem, D.cbSBusPlcOrg1.SelectedItem, D.cbSBusDst1.SelectedItem})
                                D.cmdOK.PerformClick()
                            End Sub)
        F.cmdExpP.PerformClick()
        F.CompilarToolStripMenuItem.PerformClick()
        Assert.Matches("\[SECTION IOP\]\r\n0200[0-9A-F]{16}0100[0-9A-F]{16}F{100}02\r\n", File.ReadAllText(Dir & "cmpl.tmp"))
        ' A function whose read origin and write destination are typed later, and whose read destination is fixed.
        Dim Ruta As String = GL.RutaApp, Fallo As Exception = Nothing
        Dim Lista As String = Path.Combine(Path.GetTempPath(), "exps" & Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Lista)
        File.WriteAllText(Lista & "exps.lst", File.ReadAllText(Ruta & "exps.lst") & "SEFIJ;3;0;Fija;2;?;100;1;?;?;1;;;;;x;x;x" & vbCrLf)
        GL.RutaApp = Lista
        Answer(Of FormExpP)(Sub(D)
                                GL.RutaApp = Ruta
                                ' An exception raised by the selection is kept in Fallo and
                                ' checked after the dialog closes, so it fails the test with its
                                ' own message.
                                Try
                                    D.cbSbusExp2.SelectedItem = "SEFIJ"
                                Catch ex As Exception
                                    Fallo = ex
                                End Try
                                D.cmdOK.PerformClick()
                            End Sub)
        F.cmdExpP.PerformClick()
        Assert.Null(Fallo)
        ' The added line fixes the read destination at 100, and the project takes that value as
        ' the second module's Reads.Dst.
        Assert.Equal(100S, F.AC.ExpS.IO_Exps(1).Reads.Dst)
        ' A project with no serial modules loaded into the same window leaves none of these.
        File.WriteAllText(Dir & "P2.cp1", Text.RegularExpressions.Regex.Replace(File.ReadAllText(Dir & "P1.cp1"), "\[EXP_S\][^\[]*", "[EXP_S]"))
        ' LoadSngFile loads into the same window, which must drop the modules of the project
        ' loaded before.
        F.AC.LoadSngFile(Dir & "P2.cp1")
        Assert.Equal(0, F.AC.ExpS.Count)
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub AVariableTypedInItsTableIsCompiledAndSaved()
        OnSta(AddressOf VariableInTable)
    End Sub

    Private Sub VariableInTable()
        Dim F As frmEdit = Start()
        ' INC and MOV use Cuenta and Limite, which are declared below in the V table and the
        ' constants table.
        Dim Dir As String = NewProject(F, "INC Cuenta" & vbCrLf & "MOV Limite, Cuenta" & vbCrLf & "END")
        Dim G As DataGridView = F.AC.grdV
        Dim R As DataGridViewRow = G.Rows(G.Rows.Add())
        R.Cells(0).Value = "Cuenta"
        R.Cells(1).Value = "3"
        ' A constant typed in its table.
        F.AC.tabVars.SelectedIndex = 9
        For Each Celda In {F.AC.grdCte(0, 0), F.AC.grdCte(1, 0)}
            F.AC.grdCte.CurrentCell = Celda
            F.AC.grdCte.BeginEdit(True)
            F.AC.grdCte.EditingControl.Text = If(Celda.ColumnIndex = 0, "Limite", "150")
            F.AC.grdCte.EndEdit()
            Application.DoEvents()
        Next
        F.CompilarToolStripMenuItem.PerformClick()
        Assert.True(F.AC._Compilado, String.Join(vbLf, F.AC.lstCmpl.Items.Cast(Of Object)))
        F.mnSave.PerformClick()
        ' A V variable is saved as "name = v" plus its address, a constant as "name = #" plus its
        ' value.
        Assert.Contains("Cuenta = v3", File.ReadAllText(Dir & "P1.cp1"))
        Assert.Contains("Limite = #150", File.ReadAllText(Dir & "P1.cp1"))
        ' A word of the page, double-clicked, added as two variables, then with the dialog's options as they come: named by the word alone, numbered only for two, at the table's next free addresses.
        F.AC.Rtf1(0).Text = "LD Sensor" & vbCrLf & "END"
        Dim Area As ICSharpCode.TextEditor.TextArea = F.AC.Rtf1(0).ActiveTextAreaControl.TextArea
        ' Character 5 of the page is inside "Sensor", after "LD "; the two mouse-downs with click
        ' counts 1 and 2 make a double click there, selecting the word.
        Dim At As Point = Area.GetPositionFromCharIndex(5)
        For Clicks = 1 To 2
            GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Area, {New MouseEventArgs(MouseButtons.Left, Clicks, At.X + 2, At.Y + 2, 0)})
        Next
        Dim Nombre As String = Nothing
        F.AC._Modificado = False
        ' Quantity 2 adds Sensor0 and Sensor1 at v4 and v5, the next free addresses after Cuenta
        ' at v3; quantity 1 then adds Sensor alone at v6.
        For Each Cantidad As Integer In {2, 1}
            Dim Items As Integer = Cantidad
            Answer(Of FormAddAsEQU)(Sub(D)
                                        Nombre = D.txtNombre.Text
                                        D.nmCantidad.Value = Items
                                        D.cmdAdd.PerformClick()
                                    End Sub)
            F.AC.mnAgregarComoEQU.PerformClick()
            Assert.Equal("Sensor", Nombre)
        Next
        F.mnSave.PerformClick()
        ' "¨" ends the address field in a saved variable line.
        Assert.Contains("Sensor0 = v4¨", File.ReadAllText(Dir & "P1.cp1"))
        Assert.Contains("Sensor1 = v5¨", File.ReadAllText(Dir & "P1.cp1"))
        Assert.Contains("Sensor = v6¨", File.ReadAllText(Dir & "P1.cp1"))
        F.Close()
    End Sub

    <Fact>
    Public Sub VariablesAreAddedAsARangeDeletedAndPastedIntoAnotherProjectAndEmptyInputsNamed()
        OnSta(AddressOf VariableRange)
    End Sub

    Private Sub VariableRange()
        Dim F As frmEdit = Start()
        NewProject(F, "END")
        F.AC.tabVars.SelectedIndex = 0
        Dim G As DataGridView = F.AC.grdV
        Answer(Of FormAddAsEQU)(Sub(D)
                                    ' Three variables added to the empty V table are named V0_var
                                    ' to V2_var at addresses 0 to 2.
                                    D.nmCantidad.Value = 3
                                    D.cmdAdd.PerformClick()
                                End Sub)
        F.AC.mnAñadirVariablesAEsteSector.PerformClick()
        Dim Names = Function(Grd As DataGridView) Grd.Rows.Cast(Of DataGridViewRow).Where(Function(R) Not R.IsNewRow).Select(Function(R) CStr(R.Cells(0).Value) & "=" & CStr(R.Cells(1).Value)).ToArray
        Assert.Equal({"V0_var=0", "V1_var=1", "V2_var=2"}, Names(G))
        F.AC._Modificado = False
        G.CurrentCell = G(0, 1)
        ' Delete on row 1 removes V1_var and marks the project modified.
        PressKey(G, Keys.Delete)
        Assert.Equal({"V0_var=0", "V2_var=2"}, Names(G))
        Assert.True(F.AC._Modificado)
        G.CurrentCell = G(0, 1)
        ' Row 1 is now V2_var; Ctrl+C copies it, and Ctrl+V in a new project's V table makes it
        ' that table's only row.
        PressKey(G, Keys.Control Or Keys.C)
        F.AC._Modificado = False
        F.AC.Close()
        NewProject(F, "END")
        F.AC.tabVars.SelectedIndex = 0
        PressKey(F.AC.grdV, Keys.Control Or Keys.V)
        Assert.Equal({"V2_var=2"}, Names(F.AC.grdV))
        ' View > Force names on empty inputs and outputs: a deleted input's name comes back.
        F.AC.tabVars.SelectedIndex = 2
        F.AC.grdI.CurrentCell = F.AC.grdI(0, 0)
        ' The first input's "name=address" is kept to check that Force names puts the deleted name
        ' back.
        Dim Entrada As String = Names(F.AC.grdI)(0)
        PressKey(F.AC.grdI, Keys.Delete)
        Assert.DoesNotContain(Entrada, Names(F.AC.grdI))
        F.mnForzarAsignarNombresAEntradasYSalidasVacías.PerformClick()
        Assert.Contains(Entrada, Names(F.AC.grdI))
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub TheConfigurationTabSetsThePortsAndPasswordForTheCompilerAndTheProject()
        OnSta(AddressOf Configuration)
    End Sub

    Private Sub Configuration()
        Dim F As frmEdit = Start()
        Dim Dir As String = NewProject(F, "END")
        ' The model's fixed variables and analog inputs are in their tables.
        Assert.True(F.AC.grdSM.Rows.Count > 1)
        Assert.True(F.AC.grdAI.Rows.Count > 1)
        F.AC.cbBaudiosCom2.SelectedItem = "19200"
        F.AC.opParE.Checked = True
        F.AC.opStpb2.Checked = True
        F.AC.txtDemCom2.Text = "7"
        F.AC.nmPassPrg.Value = 1234
        ' The PLC's ID typed in its box (the combo's own text box) key by key (WM_CHAR), as a number: "1" then "12".
        Dim Box As TextBox = CType(GetType(ComboBox).GetField("textbox_ctrl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F.AC.cbIdPLC), TextBox)
        Box.SelectAll()
        For Each C In "12"
            ' &H102 is WM_CHAR, sent once per character with its code in wParam.
            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Box, {Message.Create(Box.Handle, &H102, New IntPtr(AscW(C)), IntPtr.Zero)})
        Next
        F.CompilarToolStripMenuItem.PerformClick()
        Dim Tmp As String = File.ReadAllText(Dir & "cmpl.tmp")
        ' cmpl.tmp is the compiler's input, where each setting appears as key=value.
        For Each K In {"BUDCOM2=19200", "PARCOM2=e", "STPCOM2=2", "DEMCOM2=7", "PassProg=1234", "ID=12" & vbCrLf}
            Assert.Contains(K, Tmp)
        Next
        F.mnSave.PerformClick()
        F.AC.Close()
        F.mnLastFile1.PerformClick()
        ' Reopened from the recent list, each setting comes back as chosen.
        Assert.Equal("19200", F.AC.cbBaudiosCom2.Text)
        Assert.True(F.AC.opParE.Checked)
        Assert.True(F.AC.opStpb2.Checked)
        Assert.Equal("7", F.AC.txtDemCom2.Text)
        Assert.Equal(1234D, F.AC.nmPassPrg.Value)
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub AnInterruptsSubroutineAndAnAnalogInputsScalingAreKeptWithTheProject()
        OnSta(AddressOf InterruptAndScaling)
    End Sub

    Private Sub InterruptAndScaling()
        Dim F As frmEdit = Start()
        Dim Dir As String = NewProject(F, "END")
        ' A page named Pulso is added first, so the interrupt editor can map input E0 to it.
        Answer(Of Form)(Sub(D)
                            D.Controls.OfType(Of TextBox).First.Text = "Pulso"
                            CType(D.AcceptButton, Button).PerformClick()
                        End Sub, "Form")
        F.AC.mnAñadirPestaña.PerformClick()
        Answer(Of FormIntEdt)(Sub(D)
                                  Dim G As DataGridView = D.Controls.OfType(Of DataGridView).First
                                  G.Rows.Cast(Of DataGridViewRow).First(Function(R) CStr(R.Cells(0).Value) = "E0").Cells(1).Value = "Pulso"
                                  CType(D.AcceptButton, Button).PerformClick()
                              End Sub)
        F.AC.mnCambiarFunción.PerformClick()
        ' The tab's Tag records the page's function, which is Interr once E0 points at it.
        Assert.Equal(frmEditor.e_TipoSub.Interr, CType(F.AC.tabCode.TabPages(1).Tag, frmEditor.s_TabCodeTag).Func)
        ' The first analog input's scaling, from the table's menu on its row.
        F.AC.tabVars.SelectedIndex = 4
        ' Tab 4 is the analog inputs table; clicking row 0 selects it for the table's menu.
        ClickCell(F.AC.grdAI, 0, 0, 2, 2)
        Answer(Of ClassAnaEdit.Form1)(Sub(D)
                                          ' The scaling form's first container holds the box set
                                          ' to 10, which is back in column 9 of row 0 after
                                          ' reopening.
                                          D.Controls(0).Controls.OfType(Of TextBox).First.Text = "10"
                                          CType(D.AcceptButton, Button).PerformClick()
                                      End Sub)
        F.AC.mnModificarEscalado.PerformClick()
        F.mnSave.PerformClick()
        Dim Saved As String = File.ReadAllText(Dir & "P1.cp1")
        Assert.Contains("IntIN0=Pulso", Saved)
        Assert.Contains("AI0 = ai0¨int¨", Saved)
        F.AC.Close()
        F.mnLastFile1.PerformClick()
        Assert.Equal(frmEditor.e_TipoSub.Interr, CType(F.AC.tabCode.TabPages(1).Tag, frmEditor.s_TabCodeTag).Func)
        Assert.Equal(10.0F, CSng(F.AC.grdAI(9, 0).Value))
        ' A deleted input, inserted again from the ROM's list, takes none of the last input's scaling.
        F.AC.tabVars.SelectedIndex = 4
        ' Row 3's scaling is set to 5; AI0 is then deleted and inserted again from the ROM list,
        ' and its column 9 must be 0, not 5.
        F.AC.grdAI(9, 3).Value = 5.0F
        F.AC.grdAI.CurrentCell = F.AC.grdAI(0, 0)
        PressKey(F.AC.grdAI, Keys.Delete)
        F.AC.mnInserarAI_ROM.PerformClick()
        Dim AI0 As DataGridViewRow = F.AC.grdAI.Rows.Cast(Of DataGridViewRow).First(Function(R) CStr(R.Cells(0).Value) = "AI0")
        Assert.Equal(0.0F, CSng(AI0.Cells(9).Value))
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub TheTablesMenuMovesRetypesRenumbersMarksAndEmptiesATable()
        OnSta(AddressOf TableMenu)
    End Sub

    Private Sub TableMenu()
        Dim F As frmEdit = Start()
        Dim Dir As String = NewProject(F, "END")
        ' A constant typed in its table is kept through the commands on the V table.
        Dim Cte As DataGridViewRow = F.AC.grdCte.Rows(F.AC.grdCte.Rows.Add())
        Cte.Cells(0).Value = "Limite"
        Cte.Cells(1).Value = "150"
        F.AC.tabVars.SelectedIndex = 0
        Dim G As DataGridView = F.AC.grdV
        Answer(Of FormAddAsEQU)(Sub(D)
                                    D.nmCantidad.Value = 4
                                    D.cmdAdd.PerformClick()
                                End Sub)
        F.AC.mnAñadirVariablesAEsteSector.PerformClick()
        ' Rows gives each variable as name=address:type, from columns 0, 1 and 4.
        Dim Rows = Function() G.Rows.Cast(Of DataGridViewRow).Where(Function(R) Not R.IsNewRow).Select(Function(R) CStr(R.Cells(0).Value) & "=" & CStr(R.Cells(1).Value) & ":" & CStr(R.Cells(4).Value)).ToArray
        ' Pick sets the current cell and clicks it, as a user's click does.
        Dim Pick = Sub(Row As Integer)
                       G.CurrentCell = G(0, Row)
                       ClickCell(G, 0, Row, 2, 2)
                   End Sub
        ' The mark stays on its row through delete, move and renumber.
        Pick(2)
        F.AC.mnMarcarAmarillo.PerformClick()
        Pick(3)
        PressKey(G, Keys.Delete)
        Pick(2)
        F.AC.mnSubirEQU.PerformClick()
        Pick(0)
        F.AC.mnTodasTipo_int_32.PerformClick()
        F.AC.mnReasignarDireccionesdesde0.PerformClick()
        ' Deleting V3_var and moving V2_var up leaves V0, V2, V1; with V0_var an int_32,
        ' renumbering from 0 puts V2_var at 2 and V1_var at 3, after the two words of V0_var.
        Assert.Equal({"V0_var=0:int_32", "V2_var=2:int_16", "V1_var=3:int_16"}, Rows())
        ' The yellow mark followed V2_var to row 1, and is saved with its colour's ARGB integer.
        Assert.Equal(Color.Yellow, G(5, 1).Style.BackColor)
        F.mnSave.PerformClick()
        Assert.Contains("V2_var = v2¨int¨¨0¨" & Color.Yellow.ToArgb, File.ReadAllText(Dir & "P1.cp1"))
        Assert.Contains("Limite = #150", File.ReadAllText(Dir & "P1.cp1"))
        ' After a click on the first row, the last one reached with the keyboard is the one the menu shows in hex and deletes.
        Pick(0)
        PressKey(G, Keys.Down)
        PressKey(G, Keys.Down)
        F.AC.mnHexView.PerformClick()
        ' After two Down keys from row 0, row 2 (V1_var) alone shows "H" in column 7, and it is
        ' the row the delete removes.
        Assert.Equal({"D", "D", "H"}, Enumerable.Range(0, 3).Select(Function(i) CStr(G(7, i).Value)).ToArray)
        F.AC.mnEliminarEQU.PerformClick()
        Assert.Equal({"V0_var=0:int_32", "V2_var=2:int_16"}, Rows())
        F.AC.mnEliminarTodasVars.PerformClick()
        Assert.Empty(Rows())
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub VariablesAreExportedImportedAndMergedAndABadLineIsReported()
        OnSta(AddressOf ImportExport)
    End Sub

    Private Sub ImportExport()
        Dim F As frmEdit = Start()
        Dim Dir As String = NewProject(F, "END")
        ' Add writes a row straight into grdV.
        Dim Add = Sub(Name As String, Address As String)
                      Dim R As DataGridViewRow = F.AC.grdV.Rows(F.AC.grdV.Rows.Add())
                      R.Cells(0).Value = Name
                      R.Cells(1).Value = Address
                  End Sub
        Add("Cuenta", "3")
        AnswerFile(Dir & "vars.equ")
        F.mnExportarEQUs.PerformClick()
        ' The export writes the same "name = v3" form the project file uses.
        Assert.Contains("Cuenta = v3", File.ReadAllText(Dir & "vars.equ"))
        F.AC._Modificado = False
        F.AC.Close()
        NewProject(F, "END")
        Add("Total", "5")
        Dim Names = Function() F.AC.grdV.Rows.Cast(Of DataGridViewRow).Where(Function(R) Not R.IsNewRow).Select(Function(R) CStr(R.Cells(0).Value)).ToArray
        AnswerFile(Dir & "vars.equ")
        F.mnImportarYMezclarEQUs.PerformClick()
        ' Import and merge keeps Total and appends Cuenta from the file.
        Assert.Equal({"Total", "Cuenta"}, Names())
        ' Imported in place of the project's variables; a line the compiler refuses is reported.
        File.AppendAllText(Dir & "vars.equ", "Mal = zz9¨int¨" & vbCrLf)
        Dim Said As String = Nothing
        AnswerFile(Dir & "vars.equ")
        AnswerMessage(Sub(T) Said = T)
        F.mnImportarEQUs.PerformClick()
        Assert.Equal({"Cuenta"}, Names())
        Assert.Contains("Mal = zz9", Said)
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub InstructionsAreListedInsertedAndCountedAfterACompile()
        OnSta(AddressOf InstructionTools)
    End Sub

    Private Sub InstructionTools()
        Dim F As frmEdit = Start()
        NewProject(F, "LD Digital_Input_0.0" & vbCrLf & "ST Digital_Output_0.0" & vbCrLf & "LD Digital_Input_0.1" & vbCrLf & "END")
        Dim Said As String = Nothing
        AnswerMessage(Sub(T) Said = T)
        F.mnAnálisisUsoInstrucciones.PerformClick()
        ' Before any compile, the analysis only shows the language's "must compile" text.
        Assert.Equal(F.Language.GetString("vb_Debe_compilar"), Said)
        F.CompilarToolStripMenuItem.PerformClick()
        F.mnAnálisisUsoInstrucciones.PerformClick()
        Dim Msgs = F.AC.lstCmpl.Items.Cast(Of Object).Select(Function(M) M.ToString).ToList
        ' Each instruction is listed with its count, tab-separated: LD twice and ST once.
        Assert.Contains("LD" & vbTab & "2", Msgs)
        Assert.Contains("ST" & vbTab & "1", Msgs)
        ' The list of instructions: the one picked goes in at the caret.
        F.AC.Rtf1(0).ActiveTextAreaControl.JumpTo(0)
        Dim Descs As Func(Of ClassInstInfo.FormMsg()) = Function() Application.OpenForms.OfType(Of ClassInstInfo.FormMsg).ToArray
        For Each Name In {"END", "ST"}
            ' With the caret at 0, END goes in first and the caret stays after it, so ST follows
            ' it and the page begins "ENDSTLD".
            F.mnListarInstrucciones.PerformClick()
            ' Single checks that one list window is open each round.
            Dim L As FormListaInst = Application.OpenForms.OfType(Of FormListaInst).Single
            Dim Cell As DataGridViewCell = L.dgInst.Rows.Cast(Of DataGridViewRow).SelectMany(Function(R) R.Cells.Cast(Of DataGridViewCell)).First(Function(C) CStr(C.Value) = Name)
            ' Picked as a click picks it: the current cell moves, then the selection.
            L.dgInst.CurrentCell = Cell
            ' Picking one describes it from the descriptor; inserting opens no other description.
            Assert.Equal(Name, Descs().Last.iName)
            Dim Shown As Integer = Descs().Length
            L.cmdInsInst.PerformClick()
            Assert.Equal(Shown, Descs().Length)
        Next
        Assert.StartsWith("ENDSTLD", F.AC.Rtf1(0).Text)
        ' The description windows left open are closed before the main window.
        For Each M In Application.OpenForms.Cast(Of Form).Where(Function(X) X.GetType.Name = "FormMsg").ToList
            M.Close()
        Next
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub TheFontMenusSizeAndTypeTheCodePages()
        OnSta(AddressOf FontSize)
    End Sub

    Private Sub FontSize()
        Dim F As frmEdit = Start()
        NewProject(F, "END")
        F.mnSize14.PerformClick()
        ' The size item sets the page's font to 14 points.
        Assert.Equal(14.0F, F.AC.Rtf1(0).Font.Size)
        ' The typeface chosen in the font dialog.
        Answer(Of Form)(Sub(D)
                            ' The font dialog's window is a "DialogForm" whose private owner field
                            ' is the FontDialog; setting its Font and DialogResult returns as if
                            ' the user chose the font.
                            CType(D.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(D), FontDialog).Font = New Font(FontFamily.GenericSerif, 11)
                            D.DialogResult = DialogResult.OK
                        End Sub, "DialogForm")
        F.mnTipografía.PerformClick()
        Assert.Equal(FontFamily.GenericSerif.Name, F.AC.Rtf1(0).Font.Name)
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub TheHmiMenuEditedFromTheEditMenuIsSavedAndCompiledIn()
        OnSta(AddressOf HmiMenu)
    End Sub

    Private Sub HmiMenu()
        Dim F As frmEdit = Start()
        Dim Dir As String = NewProject(F, "END")
        ' Consigna, a mark at address 10, is the variable the menu item below uses.
        Dim R As DataGridViewRow = F.AC.grdM.Rows(F.AC.grdM.Rows.Add())
        R.Cells(0).Value = "Consigna"
        R.Cells(1).Value = "10"
        ' The window's Edit menu holds the project's HMI menu editor.
        Assert.Contains(F.AC.mnMenuEdit, F.mnEdit.DropDownItems.Cast(Of ToolStripItem))
        F.AC.mnMenuEdit.PerformClick()
        Dim M As clsEditorMenu.FormMenuEdit = Application.OpenForms.OfType(Of clsEditorMenu.FormMenuEdit).Single
        ' The row is added straight to the menu grid; Accept must mark the project modified.
        M.dgvMenu.Rows.Add("TEMP", "EVERYONE", "Consigna", "300", "NO")
        M.cmdAcept.PerformClick()
        Assert.True(F.AC._Modificado)
        F.mnSave.PerformClick()
        Assert.Contains("TEMP" & vbTab, File.ReadAllText(Dir & "P1.cp1"))
        ' Reopened, the menu goes to the compiler with the program.
        F.AC.Close()
        F.mnLastFile1.PerformClick()
        F.CompilarToolStripMenuItem.PerformClick()
        Assert.True(F.AC._Compilado)
        ' The reopened project sends the menu to cmpl.tmp under [SECTION MENUITEMS],
        ' tab-separated.
        Assert.Contains("[SECTION MENUITEMS]" & vbCrLf & "TEMP" & vbTab & "EVERYONE" & vbTab & "Consigna" & vbTab & "300", File.ReadAllText(Dir & "cmpl.tmp"))
        F.Close()
    End Sub

    <Fact>
    Public Sub ASnippetIsMadeFromTheSelectionInsertedAndDeleted()
        OnSta(AddressOf Snippets)
    End Sub

    Private Sub Snippets()
        Dim F As frmEdit = Start()
        NewProject(F, "LD X" & vbCrLf & "ST Y" & vbCrLf & "END")
        Dim Area = F.AC.Rtf1(0).ActiveTextAreaControl
        Area.SelectionManager.SetSelection(New ICSharpCode.TextEditor.TextLocation(0, 0), New ICSharpCode.TextEditor.TextLocation(4, 1))
        ' The name is random, so the checks on the snippet list can only match this snippet.
        Dim Name As String = "s" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Answer(Of FormAddSnippet)(Sub(D)
                                      D.txtNombre.Text = Name
                                      D.OK_Button.PerformClick()
                                  End Sub)
        F.AC.mnAñadirAPorcionesDeCódigo.PerformClick()
        Dim L As ListBox = F.AC.lstSnipets
        Assert.Contains(Name, L.Items.Cast(Of String))
        L.SelectedItem = Name
        Area.JumpTo(2)
        F.AC.mnSnippetInsert.PerformClick()
        Assert.Contains("; " & Name & vbCrLf & "LD X" & vbCrLf & "ST Y", F.AC.Rtf1(0).Text)
        ' The delete asks for confirmation in a "MessageBoxForm", answered Yes.
        Answer(Of Form)(Sub(M) M.DialogResult = DialogResult.Yes, "MessageBoxForm")
        F.AC.mnSnippetDelete.PerformClick()
        Assert.DoesNotContain(Name, L.Items.Cast(Of String))
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub ADocumentPageIsOpenedExportedAndImported()
        OnSta(AddressOf DocumentPage)
    End Sub

    Private Sub DocumentPage()
        Dim F As frmEdit = Start()
        Dim Dir As String = NewProject(F, "END")
        F.AC.MekeChanged(0)
        F.mnSave.PerformClick()
        F.AC.Close()
        ' The project is saved first, then a [Notas] section holding RTF is appended to the file,
        ' which reopens with a second tab named Notas.
        File.AppendAllText(Dir & "P1.cp1", "[Notas]" & vbCrLf & "{\rtf1\ansi Bomba de agua\par}" & vbCrLf)
        F.mnLastFile1.PerformClick()
        Assert.Equal("Notas", F.AC.tabCode.TabPages(1).Text)
        F.AC.tabCode.SelectedIndex = 1
        ' The document toolbar tsDoc shows once that tab is selected.
        Assert.True(F.tsDoc.Visible)
        AnswerFile(Dir & "notas.rtf")
        F.cmdDocExport.PerformClick()
        Assert.Contains("Bomba de agua", File.ReadAllText(Dir & "notas.rtf"))
        File.WriteAllText(Dir & "otra.txt", "Motor principal")
        AnswerFile(Dir & "otra.txt")
        ' The imported text file's content replaces the document page's text.
        F.cmdDocImport.PerformClick()
        Assert.Contains("Motor principal", F.AC.Doc1(1).Text)
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub TheInspectionListsTheVariablesAndExportsThemAsTextAndSpreadsheet()
        OnSta(AddressOf Inspection)
    End Sub

    Private Sub Inspection()
        Dim F As frmEdit = Start()
        NewProject(F, "END")
        ' The exports go to the user's documents as P1.txt and P1.xls; they are deleted before and
        ' after, so the files read come from this run.
        Dim Docs As String = Microsoft.VisualBasic.FileIO.SpecialDirectories.MyDocuments & Path.DirectorySeparatorChar
        For Each Ext In {".txt", ".xls"}
            File.Delete(Docs & "P1" & Ext)
        Next
        F.mnInspeccionarEQUs.PerformClick()
        Dim I As FormInspectEqu = Application.OpenForms.OfType(Of FormInspectEqu).Single
        Assert.Contains("Digital_Input_0.0", I.lstvE.Items.Cast(Of ListViewItem).Select(Function(X) X.Text))
        I.cmdExpTxt.PerformClick()
        I.cmdExpXls.PerformClick()
        Assert.Contains("Digital_Input_0.0", File.ReadAllText(Docs & "P1.txt"))
        Assert.Contains("Digital_Input_0.0", File.ReadAllText(Docs & "P1.xls"))
        For Each Ext In {".txt", ".xls"}
            File.Delete(Docs & "P1" & Ext)
        Next
        I.Close()
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub ABinaryIsAnalysedAndDecompiledIntoTheProjectOnlyWithItsPasswordAndAForeignFileRefused()
        OnSta(AddressOf Decompile)
    End Sub

    Private Sub Decompile()
        Dim F As frmEdit = Start()
        Dim Dir As String = NewProject(F, "LD Digital_Input_0.0" & vbCrLf & "ST Digital_Output_0.0" & vbCrLf & "END")
        ' Compiled with a program password.
        F.AC.nmPassPrg.Value = 1234
        F.CompilarToolStripMenuItem.PerformClick()
        F.AC._Modificado = False
        F.AC.Close()
        ' A new project is opened, whose page "END" must not change when a binary is only
        ' analysed.
        NewProject(F, "END")
        ' Its header is analysed without touching the project; a file that isn't a binary is told so.
        AnswerFile(Dir & "cmpl.bin")
        F.mnAnalizarBinario.PerformClick()
        Dim Msgs = Function() F.AC.lstCmpl.Items.Cast(Of Object).Select(Function(M) M.ToString).ToList
        Assert.Contains(Msgs(), Function(M) M.StartsWith("; Config. COM2"))
        Assert.Contains(Msgs(), Function(M) M.Contains("Password protect"))
        File.WriteAllText(Dir & "texto.bin", "esto no es un programa compilado")
        AnswerFile(Dir & "texto.bin")
        F.mnAnalizarBinario.PerformClick()
        Assert.Equal("Bad binary!", Msgs().Last)
        AnswerFile(Dir & "texto.bin")
        F.mnDescompilar.PerformClick()
        Assert.StartsWith("(X) Bad binary!", Msgs().Last)
        Assert.Equal("END", F.AC.Rtf1(0).Text)
        AnswerFile(Dir & "cmpl.bin")
        F.mnDescompilar.PerformClick()
        Assert.Contains("Password protect. Unable to descompile!", F.AC.Rtf1(0).Text)
        ' With the password in the project it decompiles.
        F.AC.nmPassPrg.Value = 1234
        AnswerFile(Dir & "cmpl.bin")
        F.mnDescompilar.PerformClick()
        Dim Code As String = F.AC.Rtf1(0).Text
        Assert.Contains("LD i0.0", Code)
        Assert.Contains("ST q0", Code)
        Assert.Contains("END", Code)
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub AnInstalledLicenceIsShownRefused()
        OnSta(AddressOf Licence)
    End Sub

    Private Sub Licence()
        Dim F As frmEdit = Start()
        ' The chosen file is copied into the application data folder as WnEdt.lic; the copy is
        ' deleted so later tests start with no licence.
        Dim Lic As String = Path.GetTempFileName()
        File.WriteAllText(Lic, "licencia")
        Dim Said As String = Nothing
        AnswerFile(Lic)
        AnswerMessage(Sub(T) Said = T)
        F.mnInstalarLicencia.PerformClick()
        Assert.Equal("licencia", File.ReadAllText(AppData & "WnEdt.lic"))
        File.Delete(AppData & "WnEdt.lic")
        ' The licence library grants nothing.
        Assert.Contains("1/1/2000", Said)
        Assert.DoesNotContain(F.Language.GetString("vb_Si"), Said)
        F.Close()
    End Sub

    <Fact>
    Public Sub ThePlcsMemoryIsSavedToAFileAndRestoredAndErasingItsFlashNeedsTheLicence()
        OnSta(AddressOf MemoryAndFlash)
    End Sub

    Private Sub MemoryAndFlash()
        Dim Port As Integer = PlcEnElCanal()
        Dim F As frmEdit = Start()
        Dim Dir As String = NewProject(F, "END")
        ' Register 5 holds 1234; saving memory writes it as the line "5 1234", and after the
        ' register is cleared, restoring brings 1234 back.
        Registro(Port, 5, 1234)
        AnswerFile(Dir & "v.mem")
        F.mnSalvarMemoria.PerformClick()
        Assert.Contains("5 1234", File.ReadAllLines(Dir & "v.mem"))
        Registro(Port, 5, 0)
        AnswerFile(Dir & "v.mem")
        F.mnRecuperarMemoria.PerformClick()
        Assert.Equal(1234, Registro(Port, 5))
        ' A file that isn't a memory file is refused, and nothing of it is written.
        File.WriteAllText(Dir & "otro.mem", "5 7" & vbCrLf & "LD X" & vbCrLf)
        AnswerFile(Dir & "otro.mem")
        F.mnRecuperarMemoria.PerformClick()
        Assert.Equal(1234, Registro(Port, 5))
        Assert.Contains(F.Language.GetString("vb_no_recono"), F.AC.lstCmpl.Items.Cast(Of Object).Last.ToString)
        ' Erasing the flash is a developer tool the licence doesn't grant: hidden, and the program sent stays.
        F.CompilarToolStripMenuItem.PerformClick()
        F.EnviarAlPLCToolStripMenuItem.PerformClick()
        ' The send leaves register &HFF01 nonzero, so the erase click below can be seen to leave
        ' it.
        Assert.True(WaitFor(Function() Registro(Port, &HFF01) > 0))
        F.ToolsMenu.ShowDropDown()
        ' The dropdown is opened so that the item's Available is set as the menu shows it.
        Assert.False(F.mnBorrarFlashTool.Available)
        F.ToolsMenu.HideDropDown()
        F.mnBorrarFlashTool.PerformClick()
        Assert.True(Registro(Port, &HFF01) > 0)
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub TheProgramGoesInOneClickByBroadcastAndNotToAnotherIdOrWithNothingCompiledAndAWaitingSendIsAborted()
        OnSta(AddressOf OneClickSends)
    End Sub

    Private Sub OneClickSends()
        Dim Port As Integer = PlcEnElCanal()
        ' Largo reads or writes register &HFF01 through Registro, which returns the register's
        ' value.
        Dim Largo = Function(Nuevo As Integer) Registro(Port, &HFF01, Nuevo)
        Dim F As frmEdit = Start()
        Dim Dir As String = NewProject(F, "END")
        Dim Msgs = Function() F.AC.lstCmpl.Items.Cast(Of Object).Select(Function(M) M.ToString).ToList
        ' Nothing compiled: nothing is sent, and the program says why.
        F.EnviarAlPLCToolStripMenuItem.PerformClick()
        ' With nothing compiled, the message says so and the register stays 0.
        Assert.Contains(Msgs(), Function(M) M.Contains(F.Language.GetString("vb_noEstaCompilado")))
        Assert.Equal(0, Largo(-1))
        ' One click compiles and sends; broadcast (ID 0) too.
        F.mnEnvia1soloclic.PerformClick()
        Assert.True(Largo(-1) > 0)
        Largo(0)
        F.mnEnviarEnUnSoloClicModoBroadcast.PerformClick()
        Assert.True(Largo(-1) > 0)
        ' A binary kept from before is chosen and sent as it is.
        Dim Enviado As Integer = Largo(-1)
        File.Copy(Dir & "cmpl.bin", Dir & "antes.bin")
        Largo(0)
        AnswerFile(Dir & "antes.bin")
        F.mmnEnviarCompiladoCP12x.PerformClick()
        Assert.Equal(Enviado, Largo(-1))
        ' At the user's baud rate (the project's monitor field).
        Largo(0)
        F.mnEnviarUsandoBaudiosUsuario.PerformClick()
        Assert.Equal(Enviado, Largo(-1))
        ' A PLC of another ID doesn't answer: the send fails with the program's message.
        Largo(0)
        ' OtroID answers the ID prompt, a plain Form, with N.
        Dim OtroID = Sub(N As String) Answer(Of Form)(Sub(D)
                                                          D.Controls.OfType(Of TextBox).First.Text = N
                                                          CType(D.AcceptButton, Button).PerformClick()
                                                      End Sub, "Form")
        OtroID("5")
        F.mnEnviarConOtroID.PerformClick()
        Assert.Equal(0, Largo(-1))
        Assert.Equal(String.Format(F.Language.GetString("vb_no_hay_plc"), "CP121"), Msgs().Last)
        ' Sent to another ID (the PLC's, the project's being 5), that PLC is put back in RUN.
        F.AC.Prj.IdPLC = 5
        OtroID("1")
        F.mnEnviarConOtroID.PerformClick()
        Assert.Equal(Enviado, Largo(-1))
        Assert.Equal(1, Registro(Port, &HFF00))
        ' Ignoring the waiting time, a send to the silent ID waits past its 3 s until it is aborted.
        F.mnIgnorarTiempoDeEsperaEnEnvio.PerformClick()
        F.AC.Prj.IdPLC = 5
        F.AC.lstCmpl.Items.Clear()
        ' A Windows Forms timer ticks on this window's thread, so it fires only while the send's
        ' wait keeps handling messages.
        Dim Abortar As New System.Windows.Forms.Timer With {.Interval = 4000}
        AddHandler Abortar.Tick, Sub()
                                     Abortar.Stop()
                                     F.mnAbortarEnvioYEspera.PerformClick()
                                 End Sub
        Dim Reloj = Stopwatch.StartNew
        Abortar.Start()
        F.EnviarAlPLCToolStripMenuItem.PerformClick()
        ' Aborted at 4 s, the send must have waited past its 3 s; 8 s bounds a wait that the abort
        ' didn't end.
        Assert.InRange(Reloj.ElapsedMilliseconds, 3900, 8000)
        Assert.Equal(String.Format(F.Language.GetString("vb_no_hay_plc"), "CP121"), Msgs().Last)
        F.AC.Prj.IdPLC = 1
        ' No PLC where the channel points: RUN and STOP say so in the messages, where it stays, a send gives the same message, and the program goes on.
        CanalEthernet(F, FreePort())
        F.AC.lstCmpl.Items.Clear()
        F.cmdModoRUN.PerformClick()
        F.cmdModoProg.PerformClick()
        ' RUN and STOP leave one message each, both the same refusal with "(X)".
        Assert.Equal(Enumerable.Repeat("(X) " & String.Format(F.Language.GetString("vb_no_hay_plc"), "CP121"), 2), Msgs())
        F.AC.lstCmpl.Items.Clear()
        F.EnviarAlPLCToolStripMenuItem.PerformClick()
        Assert.Equal(String.Format(F.Language.GetString("vb_no_hay_plc"), "CP121"), Msgs().Last)
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub TheProjectsSourceIsKeptInThePlcAndUnpackedBackIntoAFolder()
        OnSta(AddressOf SourceUpDown)
    End Sub

    Private Sub SourceUpDown()
        Dim Port As Integer = PlcEnElCanal()
        Dim F As frmEdit = Start()
        NewProject(F, "LD Digital_Input_0.0" & vbCrLf & "END")
        F.AC.MekeChanged(0)
        ' The upload's last message is the language's "sent" text.
        F.mnSubirFuenteDelProgramaAlPLCToolStripMenuItem.PerformClick()
        Assert.Equal(F.Language.GetString("vb_Enviado"), F.AC.lstCmpl.Items.Cast(Of Object).Last.ToString)
        Dim Destino As String = Path.Combine(Path.GetTempPath(), "src" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Destino)
        ' AnswerFolder gives the folder dialog's choice; the download unpacks into a subfolder of
        ' it whose name begins with "P1_".
        AnswerFolder(Destino)
        F.mnBajarFuenteDelProgramaDesdePLCToolStripMenuItem.PerformClick()
        Dim Bajado As String = Directory.GetFiles(Destino, "P1.cp1", SearchOption.AllDirectories).Single
        Assert.Contains("LD Digital_Input_0.0", File.ReadAllText(Bajado))
        Assert.StartsWith("P1_", Path.GetFileName(Path.GetDirectoryName(Bajado)))
        F.Close()
    End Sub

    <Fact>
    Public Sub ThePlcFoundOnTheNetworkBecomesTheProjectsPlc()
        OnSta(AddressOf FindPlc)
    End Sub

    Private Sub FindPlc()
        ' "--id" "3" makes the PLC answer as ID 3, while the new project keeps ID 1.
        Dim Port As Integer = PlcEnElCanal("--id", "3")
        Dim F As frmEdit = Start()
        NewProject(F, "END")
        F.cmdBuscaPLC.PerformClick()
        ' frmBPLC is the search window opened by the button; its results are read while it stays
        ' open.
        Dim B As FormBuscaPLC = F.frmBPLC
        B.chkUsEth.Checked = True
        B.opBroad.Checked = True
        B.cmdBuscar.PerformClick()
        ' cmdToROM shows once a PLC has answered; the search may take up to 15 s.
        Assert.True(WaitFor(Function() B.cmdToROM.Visible, 15000))
        Assert.Contains(B.lstRtdo.Items.Cast(Of Object), Function(L) L.ToString.Contains("CP121"))
        ' The project's ID (1) is told apart from the PLC's.
        Assert.Contains(B.lstRtdo.Items.Cast(Of Object), Function(L) L.ToString.StartsWith("*   ID = 3") And L.ToString.EndsWith("!= 1 @ " & F.AC.Prj.NombreProyecto))
        ' To ROM copies the found PLC's ID, model and ROM into the project.
        B.cmdToROM.PerformClick()
        Assert.Equal(3, F.AC.Prj.IdPLC)
        Assert.Equal("CP121", F.AC.cbCPU.Text)
        Assert.Equal("276", F.AC.cbROMPLC.Text)
        ' With no project open, the PLC found makes a new one, with its ID.
        F.AC._Modificado = False
        F.AC.Close()
        F.cmdBuscaPLC.PerformClick()
        B = F.frmBPLC
        B.chkUsEth.Checked = True
        B.opBroad.Checked = True
        B.cmdBuscar.PerformClick()
        Assert.True(WaitFor(Function() B.cmdNewPrj.Visible, 15000))
        ' With no project open, the search offers cmdNewPrj, which opens the new-project dialog
        ' that NewProject answers.
        NewProject(F, Nothing, Comando:=AddressOf B.cmdNewPrj.PerformClick)
        Assert.Equal(3, F.AC.Prj.IdPLC)
        ' With no PLC on the channel the search ends.
        F.cmdBuscaPLC.PerformClick()
        B = F.frmBPLC
        B.chkUsEth.Checked = True
        B.opBroad.Checked = True
        ' The port typed in the search window reaches nothing, so the search ends with cmdBuscar
        ' enabled again.
        B.txtIpPort.Text = FreePort().ToString
        B.cmdBuscar.PerformClick()
        Assert.True(WaitFor(Function() B.cmdBuscar.Enabled, 15000))
        B.cmdExit.PerformClick()
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub NewProjectIdentifiesThePlcOnTheChannel()
        OnSta(AddressOf IdentifyNewProject)
    End Sub

    Private Sub IdentifyNewProject()
        Dim Port As Integer = PlcEnElCanal("--id", "3")
        ' The program starts on another channel, moved to the PLC's in Tools > Canal Programación.
        File.WriteAllText(AppData & "WinEdit.ini", File.ReadAllText(AppData & "WinEdit.ini").Replace("IpPort=" & Port, "IpPort=" & FreePort()))
        Dim F As frmEdit = Start()
        CanalEthernet(F, Port)
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "prj" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Dir)
        Dim Taken As String = Nothing
        Answer(Of FormNewProject)(Sub(D)
                                      ' The project's ID (1) gets no answer; the search goes on by broadcast.
                                      D.cmdIdent.PerformClick()
                                      ' The dialog's ID, model and ROM are read after its identify
                                      ' button has run, before OK closes the dialog.
                                      Taken = D.cbID.Text & " " & D.cbCPU.Text & " " & D.cbROM.Text
                                      D.txtNombre.Text = "P1"
                                      D.txtRuta.Text = Dir
                                      D.cmdOK.PerformClick()
                                  End Sub)
        F.mnNewWin.PerformClick()
        Assert.Equal("3 CP121 276", Taken)
        Assert.Equal(3, F.AC.Prj.IdPLC)
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub ANameTypedInATableIsCheckedAndANewRowTakesTheNextAddress()
        OnSta(AddressOf NamesInTable)
    End Sub

    Private Sub NamesInTable()
        Dim F As frmEdit = Start()
        NewProject(F, "END")
        F.AC.tabVars.SelectedIndex = 0
        Dim G As DataGridView = F.AC.grdV
        Dim Said As New List(Of String)
        ' Type edits one cell through the editing control, as typing would: column 0 is the name,
        ' column 1 the address.
        Dim Type = Sub(Row As Integer, Name As String, Col As Integer)
                       G.CurrentCell = G.Rows(Row).Cells(Col)
                       G.BeginEdit(True)
                       G.EditingControl.Text = Name
                       G.EndEdit()
                       Application.DoEvents()
                   End Sub
        ' A new row takes the next address: 0 for the first name and 1 for the second.
        Type(0, "Cuenta", 0)
        Assert.Equal("0", CStr(G.Rows(0).Cells(1).Value))
        Type(1, "Total", 0)
        Assert.Equal("1", CStr(G.Rows(1).Cells(1).Value))
        ' An instruction, a fixed name and a repeated name are each refused with one message, and
        ' the cell keeps "Total"; a message answer is given each round because each answers one
        ' message.
        For Each Bad As String In {"LD", "Digital_Input_0.0", "Cuenta"}
            AnswerMessage(AddressOf Said.Add)
            Type(1, Bad, 0)
            Assert.Equal("Total", CStr(G.Rows(1).Cells(0).Value))
        Next
        Assert.Equal(3, Said.Count)
        ' An address past the end of the area (512 words of V) is refused too.
        AnswerMessage(AddressOf Said.Add)
        ' 512 words give addresses 0 to 511, so 512 is refused and the cell keeps 1, while 511 is
        ' taken.
        Type(1, "512", 1)
        Assert.Equal("1", CStr(G.Rows(1).Cells(1).Value))
        Assert.Equal(4, Said.Count)
        Type(1, "511", 1)
        Assert.Equal("511", CStr(G.Rows(1).Cells(1).Value))
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub ALadderColourChosenInTheToolsMenuColoursTheLadderPageAndIsSaved()
        OnSta(AddressOf LadderColour)
    End Sub

    Private Sub LadderColour()
        Dim F As frmEdit = Start()
        NewProject(F, Nothing, True)
        ' Tools > Colours > Ladder lists the ladder's colours; the wiring's is chosen in the colour picker.
        F.mnColores.ShowDropDown()
        Dim Cableado As ToolStripItem = F.LadderToolStripMenuItem.DropDownItems(0)
        Assert.Equal("Wire", Cableado.Text)
        ' The colour picker is answered with its colour set and OK, so the wiring takes that
        ' colour.
        Answer(Of FennoVik.FormColor)(Sub(D)
                                          D.Color = Color.FromArgb(255, 10, 20, 30)
                                          D.cmdOk.PerformClick()
                                      End Sub)
        F.LadderToolStripMenuItem.ShowDropDown()
        Cableado.PerformClick()
        F.mnColores.HideDropDown()
        Assert.Equal(Color.FromArgb(255, 10, 20, 30), F.AC.Ldr1(0).ColorWire)
        ' The INI keeps the colour as four three-digit components.
        Assert.Contains("LDR_Cableado=255,010,020,030", File.ReadAllText(AppData & "WinEdit.ini"))
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub TheMonitorShowsValuesInTheLadderCells()
        OnSta(AddressOf LadderMonitor)
    End Sub

    Private Sub LadderMonitor()
        Dim Port As Integer = PlcEnElCanal()
        Dim F As frmEdit = Start()
        NewProject(F, Nothing, True)
        ' v0, the new network's contact, holds 7 in the PLC (register 0).
        Registro(Port, 0, 7)
        Dim L As ClassLadder.LadderControl = F.AC.Ldr1(0)
        F.cmdMonitor.PerformClick()
        ' Shown looks through 12 rows by 16 columns of monitor cells for a "7".
        Dim Shown = Function() Enumerable.Range(0, 12).Any(Function(y) Enumerable.Range(0, 16).Any(Function(x) CStr(L.CellMon(y, x).Value) = "7"))
        Assert.True(WaitFor(Shown))
        Assert.True(L.MonitorOn)
        ' The second click turns monitoring off, which MonitorOn must show.
        F.cmdMonitor.PerformClick()
        Assert.False(L.MonitorOn)
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub TheToolbarBookmarksAndTheSymbolTableWorkOnThePage()
        OnSta(AddressOf BookmarksAndSymbols)
    End Sub

    Private Sub BookmarksAndSymbols()
        Dim F As frmEdit = Start()
        NewProject(F, "LD X" & vbCrLf & "OUT Y" & vbCrLf & "END")
        Dim Page = F.AC.Rtf1(0)
        Page.ActiveTextAreaControl.JumpTo(1)
        F.cmdBookMark.PerformClick()
        Assert.Equal(1, Page.Document.BookmarkManager.Marks.Count)
        Page.ActiveTextAreaControl.JumpTo(2)
        F.cmdPrevBM.PerformClick()
        Assert.Equal(1, Page.ActiveTextAreaControl.Caret.Line)
        F.cmdDelBM.PerformClick()
        Assert.Equal(0, Page.Document.BookmarkManager.Marks.Count)

        F.mnSímbolos.PerformClick()
        Dim S As FormSimbolos = Application.OpenForms.OfType(Of FormSimbolos).Single
        ' The first button with a one-character text on the first tab adds that character to
        ' txtText; OK then disposes the window.
        Dim B As Button = S.tabSym.TabPages(0).Controls.OfType(Of Button).First(Function(X) X.Text.Length = 1)
        B.PerformClick()
        Assert.Equal(B.Text, S.txtText.Text)
        S.cmdOK.PerformClick()
        Assert.True(S.IsDisposed)
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub InsertOffersTheInstructionsVariablesAndJumpLabelsAtTheCaret()
        OnSta(AddressOf InsertLists)
    End Sub

    Private Sub InsertLists()
        Dim F As frmEdit = Start()
        NewProject(F, "")
        Dim Page = F.AC.Rtf1(0)
        ' Pick waits for lstAC to show, checks that it offers the item, sets its text and raises
        ' Enter through the protected OnKeyUp.
        Dim Pick = Sub(Item As String)
                       Dim L As ComboBox = F.AC.lstAC
                       Assert.True(WaitFor(Function() L.Visible))
                       Assert.Contains(Item, L.Items.Cast(Of String))
                       L.Text = Item
                       GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(L, {New KeyEventArgs(Keys.Enter)})
                   End Sub
        F.mnInsertarInstrucción.PerformClick()
        Pick("LD")
        F.mnInsertarEQU.PerformClick()
        Pick("Digital_Input_0.0")
        Assert.Contains("LD", Page.Text)
        Assert.Contains("Digital_Input_0.0", Page.Text)
        ' The menu's instruction list and variable list paste their choice at the caret.
        F.cbInstrucciones.Text = "MOV"
        F.mnInstruccionePegar.PerformClick()
        Assert.Contains("MOV", Page.Text)
        ' Opening the dropdown fills cbEQU with the project's variables.
        F.mnEQUsSeleccionar.ShowDropDown()
        F.mnEQUsSeleccionar.HideDropDown()
        Assert.Contains("Digital_Output_0.3", F.cbEQU.Items.Cast(Of String))
        F.cbEQU.Text = "Digital_Output_0.3"
        F.mnPegarEQUPrg.PerformClick()
        ' The variable is pasted straight after MOV, with no space between them.
        Assert.Contains("MOVDigital_Output_0.3", Page.Text)
        ' Insert > jump destination offers the page's labels.
        Page.Text = "Fin:" & vbCrLf & Page.Text
        F.mnInsertarDestinoDeSalto.PerformClick()
        Pick("Fin")
        ' Inserting the label adds a second "Fin" to the one at the head of the page.
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(Page.Text, "Fin").Count)
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub ModbusExpansionsAreEditedAndARepeatedIdRefused()
        OnSta(AddressOf ModbusExpansions)
    End Sub

    Private Sub ModbusExpansions()
        Dim F As frmEdit = Start()
        Dim Dir As String = NewProject(F, "END")
        ' The toolbar's Expan follows the project's descriptor, and the project's menus come back with
        ' it when the Windows menu leads from a help window to the project.
        Assert.True(F.cmdExpan.Enabled)
        F.HelpToolStripButton.PerformClick()
        Assert.False(F.mnEdit.Enabled Or F.cmdExpan.Enabled)
        ' The Windows menu's item for the project ends with " P1"; choosing it brings back the
        ' project's menus, which WaitFor polls for.
        F.WindowsMenu.DropDownItems.Cast(Of ToolStripItem).First(Function(I) I.Text.EndsWith(" P1")).PerformClick()
        Assert.True(WaitFor(Function() F.mnEdit.Enabled And F.cmdExpan.Enabled And F.tsEditor.Visible))
        F.MdiChildren.First(Function(C) C.Text = "HLP").Close()
        Dim Said As String = Nothing
        Answer(Of frmIOCfg)(Sub(D)
                                Dim G As DataGridView = D.Controls.OfType(Of DataGridView).Single
                                ' Both rows take 2 as their first value, so OK is refused with a
                                ' message while the form stays open; after 5 goes into the second
                                ' row, OK is accepted.
                                Dim Ok As Button = D.Controls.OfType(Of Button).First(Function(B) B.Text = "OK")
                                G.Rows.Add(2, 3, 0, 10, 4, 1, 0)
                                G.Rows.Add(2, 3, 0, 20, 4, 1, 0)
                                AnswerMessage(Sub(T) Said = T)
                                Ok.PerformClick()
                                Assert.True(D.Visible)
                                G.Rows(1).Cells(0).Value = 5
                                Ok.PerformClick()
                            End Sub)
        F.cmdExpan.PerformClick()
        Assert.NotNull(Said)
        Assert.Equal({2, 5}, {CInt(F.AC.ExpM(0).ID), CInt(F.AC.ExpM(1).ID)})
        ' The second row's 20 is its DST.
        Assert.Equal(20, CInt(F.AC.ExpM(1).DST))
        ' Both rows are saved, come back on reopening and reach the compiler's input and the binary's expansion count.
        Dim Rows As String = "020300000A0004010000" & vbCrLf & "05030000140004010000" & vbCrLf
        F.mnSave.PerformClick()
        Assert.Contains("[EXPS]" & vbCrLf & Rows, File.ReadAllText(Dir & "P1.cp1"))
        F.AC.Close()
        F.mnLastFile1.PerformClick()
        Assert.Equal(2, F.AC.ExpM.Cant)
        F.CompilarToolStripMenuItem.PerformClick()
        Assert.True(F.AC._Compilado, String.Join(vbLf, F.AC.lstCmpl.Items.Cast(Of Object)))
        Assert.Contains("[SECTION IO]" & vbCrLf & Rows, File.ReadAllText(Dir & "cmpl.tmp"))
        ' Byte 15 of the binary holds the count of expansion rows, 2.
        Assert.Equal(2, File.ReadAllBytes(Dir & "cmpl.bin")(15))
        F.Close()
    End Sub

    <Fact>
    Public Sub AlternateFunctionsAndGsmAreKeptWithTheProject()
        OnSta(AddressOf AlternateFunctions)
    End Sub

    Private Sub AlternateFunctions()
        Dim F As frmEdit = Start()
        Dim Dir As String = NewProject(F, "END")
        Answer(Of FormFuncionesAlternativas)(Sub(D)
                                                 ' i0.0 has all four (15), i0.2 counting and frequency (3), q0.0 the encoder (8).
                                                 Assert.Equal({"Normal", "Contaje", "Frecuencia", "Pulsos", "Encoder"}, D.cbI000.Items.Cast(Of String))
                                                 Assert.Equal({"Normal", "Contaje", "Frecuencia"}, D.cbI002.Items.Cast(Of String))
                                                 D.cbI000.SelectedItem = "Encoder"
                                                 D.cbQ000.SelectedItem = "Encoder"
                                                 D.cmdOK.PerformClick()
                                             End Sub)
        F.mnFuncionesAlternativas.PerformClick()
        F.mnSave.PerformClick()
        Dim Saved As String = File.ReadAllText(Dir & "P1.cp1")
        ' Encoder is saved as 8 for the input and for the output.
        Assert.Contains("AltInp0=8", Saved)
        Assert.Contains("AltOut0=8", Saved)
        ' The GSM configuration (PLC > GSM) marks the project changed and goes to the compiler's input.
        Answer(Of Form)(Sub(D)
                            ' The GSM text is kept with its space in the project, and goes to the
                            ' compiler without it, as "0A0B".
                            D.Controls.OfType(Of TextBox).First.Text = "0A 0B"
                            CType(D.AcceptButton, Button).PerformClick()
                        End Sub, "Form")
        F.mnGSM.PerformClick()
        Assert.True(F.AC._Modificado)
        ' It is saved as its section, read back on reopening, and saved again the same.
        F.mnSave.PerformClick()
        Assert.Contains("[GSM2]" & vbCrLf & "0A 0B" & vbCrLf & "[EXPS]", File.ReadAllText(Dir & "P1.cp1"))
        F.AC.Close()
        F.mnLastFile1.PerformClick()
        F.CompilarToolStripMenuItem.PerformClick()
        Assert.Contains("[SECTION GSM2]" & vbCrLf & "0A0B" & vbCrLf, File.ReadAllText(Dir & "cmpl.tmp"))
        ' After a change the project is saved again, and the section is written as before, still
        ' ahead of [EXPS].
        F.AC.MekeChanged(0)
        F.mnSave.PerformClick()
        Assert.Contains("[GSM2]" & vbCrLf & "0A 0B" & vbCrLf & "[EXPS]", File.ReadAllText(Dir & "P1.cp1"))
        F.Close()
    End Sub

    <Fact>
    Public Sub TheHmiExportListsTheProjectsVariablesWithTheirModbusAddresses()
        OnSta(AddressOf HmiExport)
    End Sub

    Private Sub HmiExport()
        Dim F As frmEdit = Start()
        NewProject(F, "END")
        Dim Rows As List(Of String) = Nothing
        Answer(Of FormEasyBuilderExp)(Sub(D)
                                          ' The list fills after the form shows, so the answer
                                          ' waits for its items; if none come, Rows stays Nothing
                                          ' and the check below fails.
                                          If Not WaitFor(Function() D.lstvVars.Items.Count > 0) Then Exit Sub
                                          Rows = D.lstvVars.Items.Cast(Of ListViewItem).Select(Function(I) I.Text & " " & I.SubItems(2).Text).ToList
                                          D.cmdCancel.PerformClick()
                                      End Sub)
        F.ExportEasyBuilderToolStripMenuItem.PerformClick()
        ' i0.1 is bit 1 of the first input word: register OffsetAreaI + 1 (one-based) of PLC 1.
        Assert.Contains("Digital_Input_0.1 1#" & (F.AC.Cmpl.Desc.OffsetAreaI + 1) & "(01)", Rows)
        F.AC._Modificado = False
        F.Close()
    End Sub
    <Fact>
    Public Sub TheIoTableIsExportedAsASpreadsheetBesideTheProject()
        OnSta(AddressOf IoSpreadsheet)
    End Sub

    Private Sub IoSpreadsheet()
        Dim F As frmEdit = Start()
        Dim Dir As String = NewProject(F, "END")
        F.mnExportarIOAPlanilla.PerformClick()
        ' The spreadsheet is written beside the project as P1_IO.xls, in XML with a worksheet per
        ' area.
        Dim Xls As String = File.ReadAllText(Dir & "P1_IO.xls")
        Assert.Contains("<Worksheet ss:Name=""I"">", Xls)
        Assert.Contains("<Cell><Data ss:Type=""String"">Digital_Input_0.1</Data></Cell><Cell><Data ss:Type=""String"">i0.1</Data></Cell>", Xls)
        ' A second export asks before replacing the file; No keeps it.
        File.WriteAllText(Dir & "P1_IO.xls", "old")
        ' The replace question is a "MessageBoxForm", answered No, so the "old" file stays.
        Answer(Of Form)(Sub(M) M.DialogResult = DialogResult.No, "MessageBoxForm")
        F.mnExportarIOAPlanilla.PerformClick()
        Assert.Equal("old", File.ReadAllText(Dir & "P1_IO.xls"))
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub TheDebugMonitorShowsTheWatchedVariablesAndTheMonitorCountsUnansweredPolls()
        OnSta(AddressOf DebugMonitor)
    End Sub

    Private Sub DebugMonitor()
        ' The stand-in as a process of its own, to be stopped and started again.
        Dim Port As Integer = FreePort()
        ' StartPlcProcess runs the PLC as a process, so it can be killed and started again on the
        ' same port.
        Dim Plc As Process = StartPlcProcess(Port)
        File.WriteAllText(AppData & "WinEdit.ini", "[Cfg]" & vbCrLf & "CanalProg=1" & vbCrLf & "IP=127.0.0.1" & vbCrLf & "IpPort=" & Port & vbCrLf & "Update_CheckEneble=0" & vbCrLf)
        ' Register 3 (v3) holds 77.
        Registro(Port, 3, 77)
        Dim F As frmEdit = Start()
        NewProject(F, "INC Cuenta" & vbCrLf & "END")
        Dim R As DataGridViewRow = F.AC.grdV.Rows(F.AC.grdV.Rows.Add())
        R.Cells(0).Value = "Cuenta"
        R.Cells(1).Value = "3"
        F.CompilarToolStripMenuItem.PerformClick()
        F.mnMonitorDepuración.PerformClick()
        Dim D As FormDbg1 = F.frmDbg
        ' The line under the caret is the one debugged.
        F.AC.Rtf1(0).ActiveTextAreaControl.JumpTo(1)
        F.AC.Rtf1(0).ActiveTextAreaControl.JumpTo(0)
        Assert.Equal("0080", D.lbDir.Text)
        ' Cuenta is set as the first watch, then received; its register 3 holds 77 and the poll
        ' counter is a number.
        D.lstEqus.SelectedItem = "Cuenta"
        D.cmdDef1.PerformClick()
        D.cmdRecibir.PerformClick()
        Assert.True(WaitFor(Function() D.txtMon1.Text = "77", 5000))
        Assert.True(IsNumeric(D.lbICnt.Text))
        ' The PLC drops and comes back, having lost the addresses it watched: the monitor sets them up again and shows the value.
        Plc.Kill()
        Plc.WaitForExit()
        ' The condition is always False, so this only waits a full second before the PLC starts
        ' again.
        WaitFor(Function() False, 1000)
        Plc = StartPlcProcess(Port)
        Registro(Port, 3, 55)
        ' The new process's register 3 holds 55, which the monitor must show after setting its
        ' addresses up again.
        Assert.True(WaitFor(Function() D.txtMon1.Text = "55", 5000), D.txtMon1.Text)
        Plc.Kill()
        ' The code can't be edited while it is being debugged.
        Assert.True(F.AC.Rtf1(0).IsReadOnly)
        D.cmdDetener.PerformClick()
        D.cmdExit.PerformClick()
        Assert.False(F.AC.Rtf1(0).IsReadOnly)
        Assert.False(F.AC._DbgMon)
        ' With no PLC on the channel the monitor counts its unanswered polls and goes on.
        CanalEthernet(F, FreePort())
        F.AC.tabVars.SelectedIndex = 0
        F.cmdMonitor.PerformClick()
        ' Fallos reads the number after the last "(" of the status text; Val stops at the ")".
        Dim Fallos = Function() Val(F.lbSts.Text.Substring(F.lbSts.Text.LastIndexOf("("c) + 1))
        Assert.True(WaitFor(Function() F.lbSts.Text.EndsWith(")") AndAlso Fallos() >= 2, 5000), F.lbSts.Text)
        Assert.StartsWith(String.Format(F.Language.GetString("vb_no_hay_plc"), "CP121"), F.lbSts.Text)
        F.cmdMonitor.PerformClick()
        Assert.False(F.cmdMonitor.Checked)
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub TheInformationCommandsTellTheVersionsModelsRomProjectAndEnvironment()
        OnSta(AddressOf Information)
    End Sub

    Private Sub Information()
        Dim F As frmEdit = Start()
        NewProject(F, "END")
        Dim Said As New List(Of String)
        Dim Ver = Sub(Item As ToolStripMenuItem)
                      AnswerMessage(AddressOf Said.Add)
                      Item.PerformClick()
                  End Sub
        Ver(F.mnVersiónCompilador)
        Ver(F.mnInfoModelosReconocibles)
        Ver(F.mnInfoRomPLC)
        Ver(F.mnInfoProyecto)
        Assert.EndsWith(GetType(CompilaCPx.Compila).Assembly.GetName.Version.ToString, Said(0))
        Assert.Contains("CP121: ROM 276", Said(1))
        Assert.Contains("V 512, M 256, I 4, Q 4", Said(2))
        Assert.Contains("CP121", Said(3))
        ' The environment report lists the program's folders and its descriptor among the messages.
        F.mnInspeccionarEntornoWinEdit.PerformClick()
        Dim Msgs As String = String.Join(vbLf, F.AC.lstCmpl.Items.Cast(Of Object))
        Assert.Contains(" RutaApp               : " & GL.RutaApp, Msgs)
        Assert.Contains("CP121_ROM_276.dsc", Msgs)
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub ThePreviewPrintsThePageUnderItsTitleOverAsManyPagesAsItsLinesTake()
        OnSta(AddressOf PrintPreview)
    End Sub

    ' A printer must be installed (.ci/run sets up one).
    Private Sub PrintPreview()
        Dim F As frmEdit = Start()
        ' 80 "LD" lines plus END make 81 lines, which take two pages.
        NewProject(F, String.Join(vbCrLf, Enumerable.Range(1, 80).Select(Function(i) "LD v" & i)) & vbCrLf & "END")
        Dim Paginas As Integer
        ' PrintPage is raised once per page, so Paginas counts the pages drawn.
        AddHandler F.PrintDocument1.PrintPage, Sub(s, e) Paginas += 1
        Answer(Of PrintPreviewDialog)(Sub(D)
                                          ' The preview draws its pages while it shows; the answer
                                          ' waits for two before closing it.
                                          WaitFor(Function() Paginas = 2)
                                          D.Close()
                                      End Sub)
        F.PrintPreviewToolStripButton.PerformClick()
        Assert.Equal(2, Paginas)
        Assert.Equal(F.AC.Prj.NombreProyecto & " - " & F.AC.tabCode.TabPages(0).Text, F.PrintDocument1.DocumentName)
        ' Printed from the print dialog, the same two pages.
        Paginas = 0
        ' The print dialog is a "DialogForm", answered by its AcceptButton.
        Answer(Of Form)(Sub(D) CType(D.AcceptButton, Button).PerformClick(), "DialogForm")
        F.PrintToolStripButton.PerformClick()
        Assert.Equal(2, Paginas)
        ' With the project closed there is nothing to print, and the program goes on.
        F.AC._Modificado = False
        F.AC.Close()
        ' Once the project is closed, AC is Nothing, and preview must then do nothing without
        ' failing.
        Assert.Null(F.AC)
        F.PrintPreviewToolStripButton.PerformClick()
        F.Close()
    End Sub

    <Fact>
    Public Sub TheCalculatorEvaluatesWhatItsKeysType()
        OnSta(AddressOf Calculator)
    End Sub

    Private Sub Calculator()
        Dim F As frmEdit = Start()
        ' C clears, then the keys type 12*(3+4), which evaluates to 84.
        For Each B As Button In {F.btn_c, F.btn_1, F.btn_2, F.btn_mul, F.btn_pa1, F.btn_3, F.btn_mas, F.btn_4, F.btn_pa2}
            B.PerformClick()
        Next
        F.btn_eq.PerformClick()
        Assert.Equal("84", F.txtEval.Text)
        F.btn_sqr.PerformClick()
        F.btn_eq.PerformClick()
        ' The square root of 84 is 9.165..., so the text begins "9.16".
        Assert.StartsWith("9.16", F.txtEval.Text)
        F.Close()
    End Sub

    <Fact>
    Public Sub AProgramFileOpensFromTheRecentListIntoTheMainPage()
        OnSta(AddressOf ProgramFile)
    End Sub

    Private Sub ProgramFile()
        ' A plain text program, not a project, is put in the recent list and opens into the main
        ' page.
        Dim Prog As String = Path.Combine(Path.GetTempPath(), "prog" & Guid.NewGuid.ToString("N") & ".txt")
        File.WriteAllText(Prog, "LD i0.0" & vbCrLf & "ST q0.0" & vbCrLf & "END" & vbCrLf)
        File.WriteAllText(AppData & "Recientes.ini", Prog & vbTab & "01/01/2026" & vbTab & "10:00" & vbCrLf)
        Dim F As frmEdit = Start()
        F.mnLastFile1.PerformClick()
        Assert.Contains("ST q0.0", F.AC.Rtf1(0).Text)
        ' Opened with File > Open, the file itself goes to the recent list, and Save as makes it a project.
        F.AC.Close()
        AnswerFile(Prog)
        F.OpenToolStripMenuItem.PerformClick()
        ' Opened with File > Open, the text file's own path becomes the first recent entry.
        Assert.Equal(Prog, F.mnLastFile1.Tag)
        ' It runs on the default PLC, ID 1 as a new project's.
        Assert.Equal("001", F.AC.cbIdPLC.Text)
        Dim Saved As String = Path.ChangeExtension(Prog, ".cp1")
        AnswerFile(Saved)
        F.mnSaveAs.PerformClick()
        ' Save As writes the text under [Principal] with ID=1.
        Assert.Contains("[Principal]" & vbCrLf & "LD i0.0", File.ReadAllText(Saved))
        Assert.Contains("ID=1" & vbCrLf, File.ReadAllText(Saved))
        F.AC._Modificado = False
        F.Close()
    End Sub

    <Fact>
    Public Sub TheUpdaterInstallsTheServersNewerDescriptorAndItsHelperAssociatesProjectFiles()
        OnSta(AddressOf CheckUpdate)
    End Sub

    ' The updater is a program of its own: the test finds its buttons and clicks them through the display (xdotool).
    Private Shared Function Xdo(Args As String) As String
        ' xdotool runs without a shell, its output read whole; the first non-empty line comes
        ' back, or Nothing when it printed nothing.
        Using P As Process = Process.Start(New ProcessStartInfo("xdotool", Args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim Out As String = P.StandardOutput.ReadToEnd
            P.WaitForExit()
            Return Out.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault
        End Using
    End Function

    Private Sub CheckUpdate()
        File.WriteAllText(AppData & "WinEdit.ini", "[Cfg]" & vbCrLf & "Update_CheckEneble=0" & vbCrLf)
        Dim F As frmEdit = Start()
        Dim Dsc As String = Path.Combine(GL.RutaApp, "CP121_ROM_276.dsc")
        Dim Shipped As Byte() = File.ReadAllBytes(Dsc)
        Dim Port As Integer = FreePort()
        ' Boton searches for a visible window whose name is exactly Texto and returns its id, or
        ' Nothing when there is none.
        Dim Boton = Function(Texto As String) Xdo("search --onlyvisible --name ^" & Texto & "$")
        ' Its button (an X window named by its text) clicked until Hecho, as a click while the window still loads is lost.
        ' The waits are long: each of its programs is a Mono process of its own, whose start takes many seconds on a slow machine.
        Dim Pulsar = Function(Texto As String, Hecho As Func(Of Boolean)) WaitFor(Function()
                                                                                      If Hecho() Then Return True
                                                                                      ' The click is at (20, 10) inside the window,
                                                                                      ' followed by a 0.2 s sleep, and is repeated until
                                                                                      ' Hecho holds or 90 s pass.
                                                                                      If Boton(Texto) IsNot Nothing Then Xdo("mousemove --window " & Boton(Texto) & " 20 10 click 1 sleep 0.2")
                                                                                      Return False
                                                                                  End Function, 90000)
        ' WEUPDATE_URL points the updater at a local port where nothing listens yet.
        Environment.SetEnvironmentVariable("WEUPDATE_URL", "http://127.0.0.1:" & Port & "/")
        Dim Programa As Process = Nothing
        Dim Xshd As String = Path.Combine(GL.RutaApp, "CP121_ROM_276.xshd")
        Try
            ' No server: the window stays, with nothing to download, until it is closed; nothing is installed.
            F.cmdChkUpdate.PerformClick()
            Assert.True(WaitFor(Function() Boton("Cancel") IsNot Nothing, 90000))
            ' With no server there is no Download button, only Cancel, which is clicked until its
            ' window is gone.
            Assert.Null(Boton("Download"))
            Assert.True(Pulsar("Cancel", Function() Boton("Cancel") Is Nothing))
            ' The stand-in serves a newer descriptor: its download button shows, and the helper copies it beside the program.
            Dim T As New Threading.Thread(Sub() UpdateServer.Server.Main({Port.ToString, Path.Combine(GL.RutaApp, "www")})) With {.IsBackground = True}
            T.Start()
            ' The program runs as the user starts it (mono WinEdit.exe): the helper warns, and on OK ends it before it copies.
            ' Its own ini (XDG_CONFIG_HOME/company/product) turns its automatic check off, whose updater would come up over the buttons.
            Dim Xdg As String = Path.Combine(Path.GetTempPath(), "xdg" & Guid.NewGuid.ToString("N"))
            Directory.CreateDirectory(Path.Combine(Xdg, "WinEdit", "WinEdit"))
            File.WriteAllText(Path.Combine(Xdg, "WinEdit", "WinEdit", "WinEdit.ini"), "[Cfg]" & vbCrLf & "Update_CheckEneble=0" & vbCrLf)
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Xdg)
            Programa = Process.Start("mono", """" & Path.Combine(GL.RutaApp, "WinEdit.exe") & """")
            ' Its window up beside the test's own, so that it doesn't come up over the updater's buttons as they are clicked.
            Assert.True(WaitFor(Function() Xdo("search --onlyvisible --name ^WinEdit$ getwindowname %2") IsNot Nothing, 90000))
            F.cmdChkUpdate.PerformClick()
            ' "." matches the spaces in the warning's title; Download is clicked until the warning
            ' shows, and OK until the started program has exited.
            Assert.True(Pulsar("Download", Function() Boton("Antes.de.continuar") IsNot Nothing), "no warning")
            Assert.True(Pulsar("OK", Function() Programa.HasExited), "not ended")
            ' Only what the server gave is installed: the descriptor and its syntax definition, as served.
            Dim Servido As Byte() = File.ReadAllBytes(Path.Combine(GL.RutaApp, "www", "winedit3", "CP121_ROM_276.xshd"))
            ' Up to 60 s is given for the copied syntax file to match the served one.
            Assert.True(WaitFor(Function() File.Exists(Xshd) AndAlso File.ReadAllBytes(Xshd).SequenceEqual(Servido), 60000))
            Assert.Contains("FILEVER=2", File.ReadAllText(Dsc))
            ' The same helper makes the program the user's application for .cp1 files.
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", Xdg)
            F.mnAsociarExtensióncp1ConWinEdit3.PerformClick()
            ' The list shows before its lines are written: the wait is for the line.
            Dim Lista As String = Path.Combine(Xdg, "mimeapps.list")
            ' The mime list must name the desktop file, whose Exec line runs the program under
            ' mono with the opened file.
            Assert.True(WaitFor(Function() File.Exists(Lista) AndAlso File.ReadAllText(Lista).Contains("application/x-cp1=WinEdit-cp1.desktop"), 60000))
            Assert.Matches("Exec=mono "".*/WinEdit\.exe"" %f", File.ReadAllText(Path.Combine(Xdg, "applications", "WinEdit-cp1.desktop")))
        Finally
            ' The started program is killed if still running, the shipped descriptor's bytes are
            ' written back, the syntax file removed and the environment variables cleared, so
            ' later tests run as before.
            If Programa IsNot Nothing AndAlso Not Programa.HasExited Then Programa.Kill()
            File.WriteAllBytes(Dsc, Shipped)
            File.Delete(Xshd)
            For Each V In {"WEUPDATE_URL", "XDG_DATA_HOME", "XDG_CONFIG_HOME"}
                Environment.SetEnvironmentVariable(V, Nothing)
            Next
            F.Close()
        End Try
    End Sub
End Class
