Imports ClassLadder

' The older ladder editor (a tree of blocks, outputs and their input chains).
Public Class LadderTests

    <Fact>
    Public Sub Diagram_TranslatesToInstructionList_AndSavesUnchanged()
        Dim C As New CompilaCPx.Compila("es-AR")
        Assert.True(C.LoadDescriptor(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CP121_ROM_276.dsc")))
        Assert.True(C.EquAdd("Marcha = i0.0¨bool¨¨0¨-1¨-16777216¨0¨"))
        Assert.True(C.EquAdd("Motor = q0.1¨bool¨¨0¨-1¨-16777216¨0¨"))
        Using F As New Form
            Dim L As New Ladder
            F.Controls.Add(L)
            L.SetCompila(C)
            F.Show()
            ' Block B1: output ST Motor fed by LD Marcha.
            Dim T As String = "<type:ldr>" & vbNewLine &
                String.Join(vbNewLine, {"{}" & vbTab & "1" & vbTab & "B1" & vbTab & "arranque" & vbTab & "0" & vbTab & "0" & vbTab & "0",
                                        "{1}" & vbTab & "2" & vbTab & "Motor" & vbTab & "3" & vbTab & "0" & vbTab & "1" & vbTab & "Motor",
                                        "{2}" & vbTab & "3" & vbTab & "Marcha" & vbTab & "1" & vbTab & "0" & vbTab & "1" & vbTab & "Marcha"}) & vbNewLine
            L.Desempaqutar(T)
            Dim Code As String = L.LDR_a_IL()
            Assert.Equal({"B1 LD Marcha", "ST Motor"}, Code.Split({vbNewLine}, StringSplitOptions.RemoveEmptyEntries))
            Dim Saved As String = L.EmpaquetarLDR()
            Dim Other As New Ladder
            Other.SetCompila(C)
            Other.Desempaqutar(Saved)
            Assert.Equal(Saved, Other.EmpaquetarLDR())
        End Using
    End Sub
End Class
