' Tests the data-logger reader against a PLC on a loopback port whose logger holds 60 generated
' records. Reader opens a FormDLR pointed at that port and defines the record layout with button
' clicks. Each test then sets the range and starts the read. It polls until rows appear, because
' the read finishes while the form keeps running its message loop.
Imports DataLoggerRead

<Collection("PLC")>
Public Class FormDLRTests
    ''' <summary>
    ''' Shared, so it is set up once and every test in the class reads the same logger on the same
    ''' port.
    ''' </summary>
    Private Shared ReadOnly Port As Integer = StartLogger()

    ' 60 records of 14 bytes in the stand-in's logger: calendar, int16, int32, real.
    Private Shared Function StartLogger() As Integer
        Dim Log As New List(Of Byte)
        For R = 0 To 59
            ' The low part counts 3661 + R seconds, so record 0 shows 01:01:01 and record 19 shows
            ' 01:01:20.
            Log.AddRange(BitConverter.GetBytes((4 << 25) Or (59 * 86400 + 3661 + R)))
            Log.AddRange(BitConverter.GetBytes(CShort(R * 10 - 5)))
            Log.AddRange(BitConverter.GetBytes(100000 + R))
            Log.AddRange(BitConverter.GetBytes(CSng(R + 0.5)))
        Next
        Dim F As String = IO.Path.GetTempFileName
        IO.File.WriteAllBytes(F, Log.ToArray)
        Return StartPlc("--logger", F)
    End Function

    Private Shared Function Reader() As FormDLR
        Dim D As New FormDLR With {.IdPLC = 1, .Almacenamiento_Interno_Offset = 0}
        D.COM.Medio = ClassComMB.ComMB.e_Medios.Ethernet
        D.COM.IP_Direccion = "127.0.0.1"
        D.COM.IP_Puerto = Port
        D.Show()
        ' Five clicks give four fields, as the four descriptions and the single date column below
        ' show: 4 + 2 + 4 + 4 bytes make the 14-byte record.
        D.cmdAddCal.PerformClick()
        D.cmdAddCal.PerformClick()
        D.cmdAddInt16.PerformClick()
        D.cmdAddInt32.PerformClick()
        D.cmdAddReal.PerformClick()
        Return D
    End Function

    Private Shared Function Row(D As FormDLR, i As Integer) As String()
        Return D.lstvRead.Items(i).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(S) S.Text).ToArray
    End Function

    <Fact>
    Public Sub ReadRecords_InBlocksDecodedAndExportedToCsv()
        Using D = Reader()
            Assert.Equal(4, D.lstvDesc.Items.Count)
            Assert.StartsWith("14 Bytes", D.lbRegInf.Text)
            D.nmRegsToRead.Value = 20
            D.cmdLeer.PerformClick()
            Assert.True(WaitFor(Function() D.lstvRead.Items.Count >= 20, 5000))
            ' Two blocks of 176 bytes hold 25 whole records; only the 20 asked for are shown.
            Assert.Equal(20, D.lstvRead.Items.Count)
            Assert.Equal({"1", "4/2/29 01:01:01", "-5", "100000", "0.5"}, Row(D, 0))
            Assert.Equal({"20", "4/2/29 01:01:20", "185", "100019", "19.5"}, Row(D, 19))
            Dim Csv As String = IO.Path.GetTempFileName
            Dim C As New ClassCSV
            Assert.True(C.ListView_to_CSV(D.lstvRead, Csv, ClassCSV.e_FileOptions.ConEncabezados))
            Dim Lines = IO.File.ReadAllLines(Csv)
            Assert.Equal(21, Lines.Length)
            ' The separator comes from the current culture, so the expected lines hold in any
            ' locale.
            Dim Sep As String = Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator
            Assert.Equal(String.Join(Sep, "#", "YY/MM/DD hh:mm:ss", "Reg.", "Reg.", "Reg."), Lines(0))
            Assert.Equal(String.Join(Sep, Row(D, 0)), Lines(1))
            Assert.False(C.ListView_to_CSV(D.lstvRead, "/no/such/dir/x.csv", ClassCSV.e_FileOptions.SoloDatos))
            Assert.NotEqual("", C.LastError)
        End Using
    End Sub

    <Fact>
    Public Sub ReadFrom_ARecordInTheSecondPage()
        Using D = Reader()
            D.nmReadFrom.Value = 40
            D.nmRegsToRead.Value = 3
            D.cmdLeer.PerformClick()
            Assert.True(WaitFor(Function() D.lstvRead.Items.Count > 0, 5000))
            ' Reading from 40 starts at generated record 40 (40 × 10 − 5 = 395, 100000 + 40), yet
            ' the first row is still numbered 1.
            Assert.Equal({"1", "4/2/29 01:01:41", "395", "100040", "40.5"}, Row(D, 0))
        End Using
    End Sub
End Class
