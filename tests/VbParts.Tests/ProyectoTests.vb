Imports Proyecto

Public Class ProyectoTests

    <Fact>
    Public Sub ProgramPassword_IsKeptMaskedInTheProjectText()
        Dim P As New ProjDesc
        ' A new project starts with a password of 0.
        Assert.Equal(0, P.ProgPass)
        P.ProgPass = 1234
        Assert.Equal(1234, P.ProgPass)
        Assert.NotEqual("", P.ProgPassCod)
        Assert.DoesNotContain("1234", P.ProgPassCod)
        ' The encoded text must hide the number both as decimal and as hexadecimal (1234 is 4D2),
        ' even with its spaces removed.
        Assert.DoesNotContain("4D2", P.ProgPassCod.Replace(" ", ""))
        ' Copying only the encoded text must be enough to get the same password back.
        Dim Q As New ProjDesc With {.ProgPassCod = P.ProgPassCod}
        Assert.Equal(1234, Q.ProgPass)
    End Sub

    <Fact>
    Public Sub IndexedFields_OutOfRangeAreIgnored()
        Dim P As New ProjDesc With {.CPU = "CP121", .ROM = "101"}
        ' Built as CPU, then "_ROM_", then ROM.
        Assert.Equal("CP121_ROM_101", P.NombreRomDef)
        P.SUBs.Add("Main") : P.SubInt.Add(0)
        P(0) = "Principal"
        ' Only index 0 exists after one SUBs entry, so this write is dropped and reading index 3
        ' gives Nothing.
        P(3) = "X"
        Assert.Equal("Principal", P(0))
        Assert.Null(P(3))
        P.SubIntx(0) = 4
        Assert.Equal(4, P.SubIntx(0))
        ' Reading past the end gives 0.
        Assert.Equal(0, P.SubIntx(1))
        P.AlternateInputs(15) = 2
        P.AlternateInputs(16) = 2
        Assert.Equal(2S, P.AlternateInputs(15))
        ' Index 15 is the last one stored; index 16 is dropped, and reading it gives &HFF.
        Assert.Equal(&HFFS, P.AlternateInputs(16))
    End Sub
End Class
