Imports ClassInstDesc

Public Class ClassVarROMTests

    <Fact>
    Public Sub ExtractVars_ThenVarsForSave_KeepsTheDescriptorRows()
        Dim V As New ClassVarROM
        Dim L As New List(Of ClassVarROM.s_ITM)
        ' Each row holds 15 tab-separated fields and ends in CRLF, giving two items; the AI0 row
        ' ends in 4096.
        Dim Rows As String = String.Join(vbTab, "AI0", "4", "0", "-1", "0", "1", "0", "-1", "1", "Entrada 0", "Input 0", "Entrada 0", "2", "", "4096") & vbCrLf &
                             String.Join(vbTab, "SM_Run", "6", "3", "2", "0", "0", "0", "-1", "0", "Marcha", "Run", "Marcha", "0", "", "") & vbCrLf
        Assert.True(V.ExtractVars(L, Rows))
        Assert.Equal(2, L.Count)
        Assert.Equal(ClassVarROM.e_MemArea.AI, L(0).Area)
        Assert.Equal(ClassVarROM.e_Ver_como.Hex_, L(0).ViewAs)
        Assert.Equal(12S, L(0).nBits)
        Assert.Equal(ClassVarROM.e_Frmt.Digital, L(1).Format)
        Assert.Equal(2S, L(1).Bit)
        Dim Saved As String = V.VarsForSave(L)
        Dim Again As New List(Of ClassVarROM.s_ITM)
        V.ExtractVars(Again, Saved)
        ' Saving the items and parsing the text again gives equal items, so nothing is lost in
        ' either direction.
        Assert.Equal(L, Again)
        ' The saved text keeps the first fields in the same order and format as the input row.
        Assert.StartsWith("AI0" & vbTab & "4" & vbTab & "0" & vbTab & "-1" & vbTab, Saved)
    End Sub

    <Fact>
    Public Sub ExtractVars_NoListOrBlankText()
        Dim V As New ClassVarROM
        ' With no list to fill, the call fails before the text is read.
        Assert.False(V.ExtractVars(Nothing, "x"))
        Dim L As New List(Of ClassVarROM.s_ITM)
        ' Blank lines are skipped and still count as success, leaving the list empty.
        Assert.True(V.ExtractVars(L, vbCrLf & vbCrLf))
        Assert.Empty(L)
        ' A missing list saves as an empty string rather than failing.
        Assert.Equal("", V.VarsForSave(Nothing))
    End Sub
End Class
