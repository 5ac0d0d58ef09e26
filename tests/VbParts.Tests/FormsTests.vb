''' <summary>
''' Tests two dialog forms. FormDialog fills up to seven radio buttons with options, and its text
''' box can refuse non-digits. FormMsg shows instruction information and a help link that appears
''' only when an application folder is set. Protected event methods are called through reflection,
''' so key presses and link clicks run the forms' own handlers without real input.
''' </summary>
Public Class FormDialogTests

    <Fact>
    Public Sub AddOpt_GrowsTheDialogAndOpSelGivesTheChosenName()
        Using F As New InputBox.FormDialog
            Assert.True(F.AddOpt("uno", "Opción 1", False))
            Assert.True(F.AddOpt("dos", "Opción 2", True))
            F.Show()
            ' With two options added, the form is expected to be 214 pixels high.
            Assert.Equal(168 + 46, F.Height)
            Assert.True(F.RadioButton1.Visible)
            Assert.False(F.RadioButton3.Visible)
            ' OpSel gives the name of the option that was added checked, not its caption.
            Assert.Equal("dos", F.OpSel)
            Assert.Equal("Accept", F.cmdOK.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AddOpt_FailsWhenAllSevenAreTaken_AndOnlyNumericFiltersKeys()
        Using F As New InputBox.FormDialog With {.OnlyNumeric = True}
            For i = 1 To 7
                Assert.True(F.AddOpt("o" & i, "Opción " & i, False))
            Next
            ' Seven options fill every slot, so an eighth is refused.
            Assert.False(F.AddOpt("o8", "Opción 8", False))
            Assert.Equal("", F.OpSel)
            Dim K As New KeyPressEventArgs("a"c)
            ' OnKeyPress is protected, so it is reached by reflection; with OnlyNumeric set, the
            ' form marks the letter handled, which drops it.
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.TextBox1, {K})
            Assert.True(K.Handled)
        End Using
    End Sub
End Class

Public Class FormMsgTests

    <Fact>
    Public Sub Load_ShowsTheInstructionLinkOnlyWithAHelpFolder()
        Using F As New ClassInstInfo.FormMsg With {.iName = "MOV", ._RutaApp = ""}
            F.Show()
            Assert.False(F.llbHelp.Visible)
            Assert.False(F.cmdCancel.Visible)
        End Using
        Using F As New ClassInstInfo.FormMsg With {.iName = "MOV", ._RutaApp = "/x/"}
            F.Show()
            Assert.True(F.llbHelp.Visible)
            Assert.Equal("MOV", F.llbHelp.Text)
        End Using
    End Sub

    <Fact>
    Public Sub HelpLink_RaisesShowIntoIntegratedHelpWhenThePageExists()
        ' Each run gets a unique folder, ending in a slash because the paths below are joined by
        ' concatenation.
        Dim Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "hlp" & Guid.NewGuid.ToString("N")) & "/"
        IO.Directory.CreateDirectory(Dir & "Ayuda")
        ' The page is looked up under Ayuda by the instruction name in lower case.
        IO.File.WriteAllText(Dir & "Ayuda/mov.htm", "<html/>")
        Dim Asked As String = Nothing
        Dim F As New ClassInstInfo.FormMsg With {.iName = "MOV", ._RutaApp = Dir, ._UseIntHlpViewer = True}
        AddHandler F.ShowIntoIntegratedHelp, Sub(H) Asked = H
        F.Show()
        Dim Click = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Click.Invoke(F.llbHelp, {New LinkLabelLinkClickedEventArgs(Nothing)})
        Assert.Equal("mov.htm", Asked)
        ' Following the link also disposes the form.
        Assert.True(F.IsDisposed)
    End Sub

    <Fact>
    Public Sub InstructionInfo_ShowsTheDescriptorsInstructionInTheLanguageGiven()
        Dim D As New ClassInstDesc.Descriptor
        Assert.True(D.CargaDescriptor(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CP121_ROM_276.dsc")))
        Dim I As New ClassInstInfo.ClassInsInf(D, "es-AR")
        ' The name is given in lower case but shown in capitals.
        I.Show("ton")
        Dim F = Application.OpenForms.OfType(Of ClassInstInfo.FormMsg).Single
        Assert.Contains("Nombre instrucción: TON", F.rtfMsg.Text)
        Assert.Contains("Descripción: Temporizador a la conexión", F.rtfMsg.Text)
        Assert.Contains("TON Const. 16 bit, Const. 16 bit", F.rtfMsg.Text)
        Assert.DoesNotContain("Admite paralelo", F.rtfMsg.Text)
        F.Dispose()
        ' Texto gives the same text without a form: AND's has the parallel line that TON's lacks,
        ' and an unknown name gives an empty string.
        Assert.Contains("Admite paralelo", I.Texto("AND"))
        Assert.Equal("", I.Texto("XYZ"))
    End Sub
End Class
