Imports ClassStrMenu
Imports EQU = ClassEQU.ClassEQU

Public Class MnStrTests

    ' A menu over a table with one variable in V and one in M (area sizes V 100, M 50).
    Private Shared Function Menu(T As EQU) As MnStr
        T.AddEQU(New EQU.Modelo_EQU With {.Nombre = "Consigna", .Area = EQU.Area_de_EQU.V, .Direc = 3, .Talla = EQU.E_Talla.int_16})
        T.AddEQU(New EQU.Modelo_EQU With {.Nombre = "Alarma", .Area = EQU.Area_de_EQU.M, .Direc = 7, .Talla = EQU.E_Talla.Real})
        Dim M As New MnStr With {.EQUs = T, .LargoV = 100, .LargoM = 50, .PassSuper = 1234, .PassAdmin = 4321}
        AddHandler M.DevolverEQU, Sub(N As String, ByRef E As EQU.Modelo_EQU) E = T.BuscaEQU(N)
        AddHandler M.Dame_EQU_de, Sub(A As Integer, ByRef E As EQU.Modelo_EQU)
                                      For i = 0 To T.Count - 1
                                          Dim Q = T.EquOf(i)
                                          If Q.Direc + If(Q.Area = EQU.Area_de_EQU.M, 100, 0) = A Then E = Q
                                      Next
                                  End Sub
        Return M
    End Function

    <Fact>
    Public Sub Compila_ThenDescompila_GivesTheItemsBack()
        Dim M = Menu(New EQU)
        M.AddItem("TEMPERATURA" & vbTab & "TODOS" & vbTab & "Consigna" & vbTab & "300")
        M.AddItem(New MnStr.S_MenuItem With {.Msg = "ALARM", .Level = "SUPERVISOR", .Var = "Alarma", .MaxVal = 1.5, .Punto = "1"})
        Assert.True(M.Compila())
        Dim B As Byte() = M.CompiledMenuBytes
        ' Header 8, then PASSW, two items and SALir at 10 bytes each, then four 5-char labels.
        Assert.Equal(8 + 4 * 10 + 4 * 5, B.Length)
        Assert.Equal(1234, BitConverter.ToUInt16(B, 0))
        Assert.Equal(4, BitConverter.ToUInt16(B, 4))
        Assert.Equal(1, BitConverter.ToInt16(B, 6))
        ' The second record is TEMPERATURA: label offset 5, variable V3, max 300.
        Assert.Equal(3, BitConverter.ToInt16(B, 18 + 2))
        Assert.Equal(300, BitConverter.ToInt32(B, 18 + 4))
        ' The float maximum is kept as its IEEE bits; Alarma sits after the 100 bytes of V.
        Assert.Equal(107, BitConverter.ToInt16(B, 28 + 2))
        Assert.Equal(BitConverter.ToInt32(BitConverter.GetBytes(1.5F), 0), BitConverter.ToInt32(B, 28 + 4))
        Assert.Equal("PASSWTEMPEALARMSALir", Text.Encoding.ASCII.GetString(B, 48, 20))

        Dim R = Menu(New EQU)
        Assert.True(R.Descompila(B, 0))
        Assert.Equal(2, R.ItemCount)
        Assert.Equal("TEMPE", R(0).Msg)
        Assert.Equal("Consigna", R(0).Var)
        Assert.Equal("NO", R(0).Punto)
        Assert.Equal("SUPERVISOR", R.Item(1).Level)
        Assert.Equal("Alarma", R.Item(1).Var)
        Assert.Equal(4321, R.PassAdmin)

        ' An item for everyone, as an English project stores it, asks for no password.
        Dim E = Menu(New EQU)
        E.AddItem("TEMPERATURA" & vbTab & "EVERYONE" & vbTab & "Consigna" & vbTab & "300")
        Assert.True(E.Compila())
        Assert.Equal(2, BitConverter.ToUInt16(E.CompiledMenuBytes, 4))
        Assert.Equal(0, BitConverter.ToInt16(E.CompiledMenuBytes, 6))
    End Sub

    <Fact>
    Public Sub Compila_UnknownVariableFails_AndLcdRecordsHoldLongerLabels()
        Dim M = Menu(New EQU)
        M.AddItem("NIVEL" & vbTab & "TODOS" & vbTab & "NoExiste" & vbTab & "10")
        Assert.False(M.Compila())
        Assert.Equal("variable no hallada: NoExiste", M.UltimoError)

        Dim L = Menu(New EQU)
        L.FlagsMenu = MnStr.e_FlagsMenu.LCD Or MnStr.e_FlagsMenu.Header_variable
        L.AddItem("CONSIGNA1" & vbTab & "TODOS" & vbTab & "Consigna" & vbTab & "300")
        Assert.True(L.Compila())
        Dim B = L.CompiledMenuBytes
        Dim R = Menu(New EQU)
        R.FlagsMenu = MnStr.e_FlagsMenu.LCD Or MnStr.e_FlagsMenu.Header_variable
        Assert.True(R.Descompila(B, 0))
        Assert.Equal("CONSIGNA", R(0).Msg)
    End Sub
End Class
