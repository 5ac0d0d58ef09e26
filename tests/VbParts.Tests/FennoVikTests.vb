Imports FennoVik

Public Class FennoVikTests

    ''' <summary>
    ''' Each call builds its own FennoVikCLS and points its IniConfig at a new file in the temp
    ''' folder, named with a fresh GUID, so no two tests share an INI and each starts with no file
    ''' at all.
    ''' </summary>
    Private Shared Function NewIni() As FennoVikCLS.IniConfig
        Dim Ini As FennoVikCLS.IniConfig = (New FennoVikCLS).Ini
        ' The file is only named here and not created, so the first GetIni of a test reads from a
        ' file that does not exist yet.
        Ini.IniFile = IO.Path.Combine(IO.Path.GetTempPath(), "fv_" & Guid.NewGuid.ToString("N") & ".ini")
        Return Ini
    End Function

    <Fact>
    Public Sub PutIni_ThenGetIni_ReadsTheValueBack()
        Dim Ini = NewIni()
        Ini.PutIni("Cfg", "Idioma", "es-AR")
        Ini.PutIni("Cfg", "Ultimo", "C:\Proyectos\a.cp1")
        Assert.Equal("es-AR", Ini.GetIni("Cfg", "Idioma", "en-US"))
        ' "CFG" and "ultimo" differ in case from the "Cfg" and "Ultimo" written above, so this
        ' read checks that sections and keys are found regardless of case.
        Assert.Equal("C:\Proyectos\a.cp1", Ini.GetIni("CFG", "ultimo", ""))
        ' Writing a key that already exists replaces its value: the read after it gives "pt-BR",
        ' not the first "es-AR".
        Ini.PutIni("Cfg", "Idioma", "pt-BR")
        Assert.Equal("pt-BR", Ini.GetIni("Cfg", "Idioma", "en-US"))
        Assert.Contains("[Cfg]", IO.File.ReadAllText(Ini.IniFile))
    End Sub

    <Fact>
    Public Sub GetIni_MissingKeySectionOrFile_GivesTheDefault()
        Dim Ini = NewIni()
        ' Nothing has been written yet, so this first default comes from a missing file; the two
        ' reads after the write cover a missing key in an existing section and a missing section.
        Assert.Equal("def", Ini.GetIni("Cfg", "Nada", "def"))
        Ini.PutIni("Cfg", "Uno", "1")
        Assert.Equal("def", Ini.GetIni("Cfg", "Nada", "def"))
        Assert.Equal("def", Ini.GetIni("Otra", "Uno", "def"))
    End Sub
End Class

Public Class FennoVikFormsTests

    <Fact>
    Public Sub PathHelpers_SplitNamesAndRejectBadFileNames()
        Dim R As New FennoVik.FennoVikCLS.clsRutas
        Assert.True(R.IsValidForFilename("proyecto_1.cp1"))
        ' ChrW(0) can be in no file name, so a name holding it must be refused while the plain
        ' name above passes.
        Assert.False(R.IsValidForFilename("a" & ChrW(0) & "b"))
        Assert.Equal("main", R.CutExt("/tmp/x/main.cp1"))
        Assert.Equal("main.cp1", R.CutPath("/tmp/x/main.cp1"))
        Assert.Equal(".cp1", R.GetExt("main.cp1"))
        Assert.Equal("abcdef", New FennoVik.FennoVikCLS.CriptaCls().AddSpaces("abcdef", 3))
    End Sub

    <Fact>
    Public Sub FormColor_OkRaisesTheChosenColour()
        Dim Got As Color, Argb As Byte() = Nothing
        Using F As New FennoVik.FormColor With {.StartPanel = FennoVik.FormColor.e_Panel.Custom}
            AddHandler F.NewColor, Sub(C) Got = C
            AddHandler F.NewColorARGB, Sub(A, Rr, G, B) Argb = {A, Rr, G, B}
            ' Given before the dialog is shown, as the program gives it.
            F.Color = Color.FromArgb(255, 10, 20, 30)
            F.Show()
            ' A hover over the gradient, with no click, is only a preview.
            GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.picGrad, {New MouseEventArgs(MouseButtons.None, 0, 2, 2, 0)})
            F.cmdOk.PerformClick()
        End Using
        ' Colours are compared through ToArgb, because Color equality also compares names and
        ' states, while the check here is only about the four components.
        Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToArgb, Got.ToArgb)
        ' NewColorARGB hands the components over as alpha, red, green and blue, which is the order
        ' the handler packs them into the array.
        Assert.Equal(New Byte() {255, 10, 20, 30}, Argb)
    End Sub

    <Fact>
    Public Sub FormSel_ListsTheDriveFoldersAndTakesTheSelectedOne()
        ' With RutaInicial set to "/", the tree's first node is the filesystem root, so on the
        ' test machine its children include the temp folder "tmp".
        Using F As New FennoVik.FormSel With {.RutaInicial = "/"}
            F.Show()
            Dim Root As TreeNode = F.FolderTree.Nodes(0)
            Assert.Contains(Root.Nodes.Cast(Of TreeNode), Function(N) N.Text = "tmp")
            ' Clearing the selection first makes the assignment of Root a real change, so the tree
            ' raises its selection event even if Root was already selected; RutaInicial must then
            ' still be "/".
            F.FolderTree.SelectedNode = Nothing
            F.FolderTree.SelectedNode = Root
            Assert.Equal("/", F.RutaInicial)
        End Using
    End Sub
End Class
