''' <summary>
''' Checks that ClassUpdXML.LoadUpdDesc fills its version, news and per-ROM lists from an update
''' description file, and that a cut-off file makes it throw an XML exception.
''' </summary>
Public Class ClassUpdXMLTests

    <Fact>
    Public Sub LoadUpdDesc_ReadsVersionNewsAndRomList()
        Dim F As String = IO.Path.GetTempFileName
        IO.File.WriteAllText(F, "<Update><WinEdit Version=""3.2.1.0""> Nuevas instrucciones </WinEdit>" &
                                "<ROM Name=""CP121_ROM_101.dsc"" FILEVER=""7"" MinWE_Ver=""3.0.0.0"" />" &
                                "<ROM Name=""CP221_ROM_5.dsc"" FILEVER=""12"" /></Update>")
        Dim U As New WEUpdate.ClassUpdXML
        U.LoadUpdDesc(F)
        Assert.Equal(New Version(3, 2, 1, 0), U.WinEdit_Ver)
        ' The spaces around the text inside WinEdit are not kept.
        Assert.Equal("Nuevas instrucciones", U.News)
        Assert.Equal({"CP121_ROM_101.dsc", "CP221_ROM_5.dsc"}, U.List_ROMs)
        Assert.Equal({7L, 12L}, U.List_Vers)
        ' The second ROM has no MinWE_Ver attribute, so its entry falls back to 0.0.0.0.
        Assert.Equal("0.0.0.0", U.List_WEMin(1))
    End Sub

    <Fact>
    Public Sub LoadUpdDesc_BrokenFileThrows()
        Dim F As String = IO.Path.GetTempFileName
        IO.File.WriteAllText(F, "<Update><WinEdit>")
        Assert.ThrowsAny(Of Xml.XmlException)(Sub() Call New WEUpdate.ClassUpdXML().LoadUpdDesc(F))
    End Sub
End Class
