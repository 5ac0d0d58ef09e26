Imports System.IO.Compression
Imports System.IO
Public Class ClassGZ
    ''' <summary>
    ''' Per-file metadata parsed back from a pack header by GetHeader; LastWriteTime holds DateTime
    ''' ticks and Attributes the integer value written by the pack methods.
    ''' </summary>
    Structure s_HeadFile
        Dim FileName As String
        Dim Size As Long
        Dim LastWriteTime As Long
        Dim IsReadOnly As Boolean
        Dim Attributes As FileAttributes
    End Structure
    Private Structure s_Header
        Dim FileCount As Integer
        Dim PackDate As Long
        Dim Files As List(Of s_HeadFile)
    End Structure
    ''' <summary>
    ''' Filled by GetHeader and read by UnPack, so GetHeader must run before the extraction loop
    ''' uses it.
    ''' </summary>
    Private Header As s_Header

    ''' <summary>
    ''' Result of NameFromFolder: Name is the last folder segment, or a message when Valid is False,
    ''' and Path is the text before it, separator included.
    ''' </summary>
    Structure s_GzFromFolder
        Dim Name As String
        Dim Path As String
        Dim Valid As Boolean
    End Structure
    ''' <summary>
    ''' Packs the folder's top-level files into a temp pack, gzips that into OutGzFile and deletes
    ''' the pack; returns the output path, or an empty string when PackFiles rejects the folder.
    ''' </summary>
    Public Function CompressFolder(ByVal FolderToCompress As String, Optional ByVal OutGzFile As String = "") As String
        Dim Name() As String
        Dim PathPack As String
        Dim Gz As s_GzFromFolder
        Dim SourceFileInfo As IO.FileInfo
        Dim Streamed As IO.FileStream
        ' The default output sits beside the folder: for C:\Data\Fotos, Path is C:\Data\ and Name
        ' is Fotos, giving C:\Data\Fotos.gz.
        If OutGzFile = "" Then
            Gz = NameFromFolder(FolderToCompress)
            Name = Split(FolderToCompress, IO.Path.DirectorySeparatorChar)
            OutGzFile = Gz.Path + Gz.Name + ".gz"
        End If
        ' PackFile and PackFiles write the same temp name pck.tmp, so one pack must be compressed
        ' and deleted before another starts.
        PathPack = PackFiles(FolderToCompress)
        If PathPack = "" Then Return ""
        SourceFileInfo = New IO.FileInfo(PathPack)
        Streamed = SourceFileInfo.OpenRead
        Using (Streamed)
            If (File.GetAttributes(SourceFileInfo.FullName) And FileAttributes.Hidden) <> (FileAttributes.Hidden And SourceFileInfo.Extension <> ".gz") Then
                Dim File2Compress As FileStream = File.Create(OutGzFile)
                Using (File2Compress)
                    Dim Compress As New GZipStream(File2Compress, CompressionMode.Compress)
                    Using (Compress)
                        Streamed.CopyTo(Compress)
                    End Using
                End Using
            End If
        End Using
        Try
            File.Delete(PathPack)
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

        Return OutGzFile
    End Function
    ''' <summary>
    ''' Splits the path on the directory separator and takes the last non-empty segment as Name and
    ''' everything before its last occurrence as Path; an empty or missing folder returns Valid
    ''' False with a message in Name.
    ''' </summary>
    Public Function NameFromFolder(ByVal FolderToCompress As String) As s_GzFromFolder
        Dim Ax() As String
        Dim i As Integer
        Dim Ret As s_GzFromFolder
        Ret.Valid = False
        If FolderToCompress = "" Then
            Ret.Name = "Empty"
            Return Ret
        End If
        If Not IO.Directory.Exists(FolderToCompress) Then
            Ret.Name = "Not exists"
            Return Ret
        End If

        Ax = Split(FolderToCompress, IO.Path.DirectorySeparatorChar)
        i = Ax.Length - 1
        ' A trailing separator leaves an empty last element: C:\Data\Fotos\ splits into C:, Data,
        ' Fotos and an empty string, so the segment before it is used.
        If Ax(i) = "" Then
            'Folder termina en IO.Path.DirectorySeparatorChar
            i = i - 1
            If i < 0 Then
                Ret.Name = "Invalid path"
                Return Ret
            End If

            Ret.Name = Ax(i)
            ' LastIndexOf gives the segment's start, 8 for Fotos in C:\Data\Fotos\, so Path
            ' becomes C:\Data\ with the separator kept.
            i = FolderToCompress.LastIndexOf(Ax(i))
            Ret.Path = FolderToCompress.Substring(0, i)
            Ret.Valid = True

            Return Ret
        End If

        Ret.Name = Ax(i)
        i = FolderToCompress.LastIndexOf(Ax(i))
        Ret.Path = FolderToCompress.Substring(0, i)
        Ret.Valid = True

        Return Ret
    End Function

    ''' <summary>
    ''' Does the same work as CompressFolder for one file: packs it with PackFile, gzips the pack
    ''' into OutputFile and deletes the pack; returns an empty string for an empty or missing input.
    ''' </summary>
    Public Function CompressFile(ByVal InputFile As String, Optional ByVal OutputFile As String = "") As String
        Dim Name() As String
        Dim PathPack As String
        If InputFile = "" Then Return ""
        If Not IO.File.Exists(InputFile) Then Return ""
        ' The default output swaps the extension in the same folder, so C:\a\notes.txt becomes
        ' C:\a\notes.gz.
        If OutputFile = "" Then
            Dim Str As String
            Str = IO.Path.GetFileNameWithoutExtension(InputFile)
            OutputFile = Str + ".gz"
            Str = IO.Path.GetDirectoryName(InputFile)
            OutputFile = Str + "\" + OutputFile
        End If
        PathPack = PackFile(InputFile)
        Dim SourceFileInfo As IO.FileInfo = New IO.FileInfo(PathPack)
        Dim Streamed As IO.FileStream = SourceFileInfo.OpenRead
        Using (Streamed)
            ' The pack is named pck.tmp, so the extension test passes; only a Hidden attribute on
            ' it skips writing, and OutputFile is still returned.
            If ((File.GetAttributes(SourceFileInfo.FullName) And FileAttributes.Hidden) <> FileAttributes.Hidden) And SourceFileInfo.Extension <> ".gz" Then
                Dim File2Compress As FileStream = File.Create(OutputFile)
                Using (File2Compress)
                    Dim Compress As New GZipStream(File2Compress, CompressionMode.Compress)
                    Using (Compress)
                        Streamed.CopyTo(Compress)
                    End Using
                End Using
            End If
        End Using
        Try
            File.Delete(PathPack)
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

        Return OutputFile

    End Function
    ''' <summary>
    ''' Reverses the compress methods: gunzips into a temp pack.tmp, splits it into outFolder with
    ''' UnPack, then deletes the temp file. Returns False only when decompression throws, as with
    ''' input that is not gzip data.
    ''' </summary>
    Public Function Uncompressing(ByVal GzFilenameIn As String, ByVal outFolder As String) As Boolean
        Dim fi As String = My.Computer.FileSystem.SpecialDirectories.Temp + "\pack.tmp"

        Using MethodInv As FileStream = File.OpenRead(GzFilenameIn)

            Using Outfs As FileStream = File.Create(fi)
                Using Decompression As GZipStream = New GZipStream(MethodInv, CompressionMode.Decompress)
                    Try
                        Decompression.CopyTo(Outfs)
                    Catch ex As Exception
                        Return False
                    End Try
                End Using
            End Using
        End Using
        ' The Using blocks have already closed the temp file, so UnPack can open it.
        UnPack(fi, outFolder)
        Try
            File.Delete(fi)
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Pack layout: an 8-byte Int64 offset to the header, the file contents back to back, then a
    ''' UTF-8 text header. Only top-level files of Path go in; returns the temp path, or an empty
    ''' string for an invalid folder.
    ''' </summary>
    Public Function PackFiles(ByVal Path As String) As String

        Dim Buff(7) As Byte
        Dim Files() As String
        Dim Data As String
        Dim fn As String
        Dim filedata As FileStream
        Dim FileName As s_GzFromFolder
        Dim i As Integer
        Dim Tsize As Long

        FileName = NameFromFolder(Path)
        If FileName.Valid = False Then Return ""


        fn = My.Computer.FileSystem.SpecialDirectories.Temp + "\"
        Dim fs As FileStream = New FileStream(fn + "pck.tmp", FileMode.Create)
        Try

        ' Eight zero bytes reserve room for the header offset, which is filled in at the end once
        ' the content length is known.
        fs.Write(Buff, 0, 8)
        Tsize = 8

        Files = Directory.GetFiles(Path)
        Data = "GalleRio Header Pack Files 1.00" + vbCrLf
        Data = Data + "files=" + Files.Length.ToString + vbCrLf
        Data = Data + "date=" + Now.Ticks.ToString + vbCrLf

        Dim fileInf As FileInfo
        For i = 0 To Files.Length - 1
            fileInf = New FileInfo(Files(i))
            filedata = fileInf.OpenRead
            Try
                ' The buffer is resized to the file length; CInt needs each file under 2 GB, and a
                ' zero-length file gives an empty array.
                ReDim Buff(CInt(fileInf.Length - 1))
                filedata.Read(Buff, 0, CInt(fileInf.Length))
            Finally
                filedata.Close()
            End Try
            fs.Write(Buff, 0, CInt(fileInf.Length))
            ' Tsize tracks where the next byte goes: with files of 100 and 50 bytes it runs 8,
            ' 108, 158, and 158 is where the header starts.
            Tsize = Tsize + fileInf.Length
            Data = Data + "file=" + IO.Path.GetFileName(Files(i)) + vbCrLf
            Data = Data + "size=" + fileInf.Length.ToString + vbCrLf
            Data = Data + "LastWriteTime=" + fileInf.LastWriteTime.Ticks.ToString + vbCrLf
            ' Boolean And 1 yields 1 for True and 0 for False; GetHeader reads it back with CBool.
            Data = Data + "IsReadOnly=" + (fileInf.IsReadOnly And 1).ToString + vbCrLf
            Data = Data + "Attributes=" + CInt(fileInf.Attributes).ToString + vbCrLf
        Next
        Data = Data + "totalsize=" + Tsize.ToString
        Buff = Text.Encoding.UTF8.GetBytes(Data)
        fs.Write(Buff, 0, Buff.Length)
        ' Seeks back to the start and overwrites the placeholder with Tsize, the offset of the
        ' text header, which UnPack reads first.
        fs.Position = 0
        Buff = BitConverter.GetBytes(Tsize)
        fs.Write(Buff, 0, Buff.Length)
        Finally
            fs.Close()
        End Try

        Return fn + "pck.tmp"
    End Function

    ''' <summary>
    ''' Writes the PackFiles layout for a single file with files=1. The input is opened without an
    ''' existence check, which CompressFile makes before calling.
    ''' </summary>
    Public Function PackFile(ByVal Path As String) As String

        Dim Buff(7) As Byte
        Dim Data As String
        Dim fn As String
        Dim Streamed As FileStream
        Dim FileName As s_GzFromFolder
        Dim i As Integer
        Dim Tsize As Long

        fn = My.Computer.FileSystem.SpecialDirectories.Temp + "\"
        Dim fs As FileStream = New FileStream(fn + "pck.tmp", FileMode.Create)
        Try

        fs.Write(Buff, 0, 8)
        Tsize = 8

        Data = "GalleRio Header Pack Files 1.00" + vbCrLf
        Data = Data + "files=1" + vbCrLf
        Data = Data + "date=" + Now.Ticks.ToString + vbCrLf

        Dim fileInf As FileInfo
        fileInf = New FileInfo(Path)
        Streamed = fileInf.OpenRead
        Try
            ReDim Buff(CInt(fileInf.Length - 1))
            Streamed.Read(Buff, 0, CInt(fileInf.Length))
        Finally
            Streamed.Close()
        End Try
        fs.Write(Buff, 0, CInt(fileInf.Length))
        Tsize = Tsize + fileInf.Length
        Data = Data + "file=" + IO.Path.GetFileName(Path) + vbCrLf
        Data = Data + "size=" + fileInf.Length.ToString + vbCrLf
        Data = Data + "LastWriteTime=" + fileInf.LastWriteTime.Ticks.ToString + vbCrLf
        Data = Data + "IsReadOnly=" + (fileInf.IsReadOnly And 1).ToString + vbCrLf
        Data = Data + "Attributes=" + CInt(fileInf.Attributes).ToString + vbCrLf
        Data = Data + "totalsize=" + Tsize.ToString
        Buff = Text.Encoding.UTF8.GetBytes(Data)
        fs.Write(Buff, 0, Buff.Length)
        fs.Position = 0
        Buff = BitConverter.GetBytes(Tsize)
        fs.Write(Buff, 0, Buff.Length)
        Finally
            fs.Close()
        End Try

        Return fn + "pck.tmp"
    End Function

    ''' <summary>
    ''' Reads the header offset from the first 8 bytes, parses the trailing text header, then cuts
    ''' the contents into files under PathOut in header order, restoring attributes, write time and
    ''' the read-only flag. Returns False only when PathIn does not exist.
    ''' </summary>
    Public Function UnPack(ByVal PathIn As String, ByVal PathOut As String) As Boolean
        If File.Exists(PathIn) = False Then Return False
        Dim Buff(7) As Byte
        ' The trailing backslash matters because DestinoEnCarpeta joins folder and name by plain
        ' concatenation.
        If Not PathOut.EndsWith("\") Then PathOut = PathOut + "\"
        Dim fs As Stream = File.OpenRead(PathIn)
        Try

        fs.Read(Buff, 0, 8)
        Dim HSize As Long = BitConverter.ToInt64(Buff, 0)
        ' The header runs from HSize to the end, so a 400-byte pack with HSize 158 gives a
        ' 242-byte buffer.
        ReDim Buff(CInt(fs.Length - HSize - 1))
        fs.Position = HSize
        fs.Read(Buff, 0, Buff.Length)
        Dim TxtHead = Text.Encoding.UTF8.GetString(Buff)
        GetHeader(TxtHead)
        If Directory.Exists(PathOut) = False Then
            Directory.CreateDirectory(PathOut)
        End If
        Dim FileData As Long
        Dim i As Integer

        Dim Size As Long

        ' Content starts right after the 8-byte offset, and each file follows the previous one
        ' with no gap.
        FileData = 8
        For i = 0 To Header.FileCount - 1
            Size = Header.Files(i).Size
            ' A zero-size entry still gets a one-byte buffer, but no bytes are read or written, so
            ' an empty file results.
            If Size = 0 Then
                ReDim Buff(0)
            Else
                ReDim Buff(CInt(Size - 1))
            End If

            fs.Position = FileData
            fs.Read(Buff, 0, CInt(Size))
            ' The offset advances before the destination check, so a skipped entry does not shift
            ' the files after it.
            FileData = FileData + Size
            Dim Destino As String = DestinoEnCarpeta(PathOut, Header.Files(i).FileName)
            ' Entries whose name resolves outside PathOut get an empty destination and are not
            ' written.
            If Destino = "" Then Continue For
            Dim fd As Stream = File.Create(Destino)
            fd.Write(Buff, 0, CInt(Size))
            fd.Close()
            Dim FileInf As FileInfo = New FileInfo(Destino)
            ' The attributes, write time and read-only flag are applied to the file just created;
            ' the stored ticks become a DateTime through FromBinary.
            FileInf.Attributes = Header.Files(i).Attributes
            FileInf.LastWriteTime = DateTime.FromBinary(Header.Files(i).LastWriteTime)
            FileInf.IsReadOnly = Header.Files(i).IsReadOnly
            FileInf.Refresh()
            FileInf = Nothing
        Next
        Finally
            fs.Close()
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Joins folder and name, resolves both to full paths and returns the result only when it
    ''' starts with the folder's full path, compared case-insensitively; C:\out\ with ..\x.txt
    ''' resolves to C:\x.txt, so an empty string is returned.
    ''' </summary>
    Private Function DestinoEnCarpeta(ByVal Carpeta As String, ByVal Nombre As String) As String
        Dim Base As String = IO.Path.GetFullPath(Carpeta)
        If Not Base.EndsWith(IO.Path.DirectorySeparatorChar) Then Base = Base + IO.Path.DirectorySeparatorChar
        Dim Destino As String = IO.Path.GetFullPath(Carpeta + Nombre)
        If Not Destino.StartsWith(Base, StringComparison.OrdinalIgnoreCase) Then Return ""
        Return Destino
    End Function

    ''' <summary>
    ''' Parses the header text into Header: entry 0 of the split is the title, entry 1 files=, entry
    ''' 2 date=, then five entries per file starting at entry 3.
    ''' </summary>
    Private Sub GetHeader(ByVal HString As String)
        Header.Files = New List(Of s_HeadFile)
        Dim hL() As String
        Dim i As Integer
        Dim s() As String
        hL = Split(HString, vbCrLf)
        s = Split(hL(1), "=")
        Header.FileCount = CInt(s(1))
        s = Split(hL(2), "=")
        Header.PackDate = CLng(s(1))
        Dim File As s_HeadFile
        Dim m As Integer
        m = 0
        For i = 0 To Header.FileCount - 1
            File = New s_HeadFile
            ' A split limit of 2 keeps a file name containing = intact; the numeric fields below
            ' split without a limit.
            s = Split(hL(m + 3), "=", 2)
            File.FileName = s(1)
            s = Split(hL(m + 4), "=")
            File.Size = CLng(s(1))
            s = Split(hL(m + 5), "=")
            File.LastWriteTime = CLng(s(1))
            s = Split(hL(m + 6), "=")
            File.IsReadOnly = CBool(s(1))
            s = Split(hL(m + 7), "=")
            File.Attributes = CType(CInt(s(1)), FileAttributes)
            Header.Files.Add(File)
            ' Each file block spans five entries, so the second file's name sits at entry 8.
            m = m + 5
        Next
    End Sub
End Class
