''' <summary>
''' Keeps an in-memory list of recent files, oldest first and capped at TOTAL_HST entries, backed by
''' a tab-separated Recientes.ini placed directly after RutaApp, so RutaApp should be set, ending in
''' a separator, before loading or saving. LoadRecent appends to whatever the list already holds,
''' keeps only paths that still exist, and stops after 24 lines read, skipped ones included. It
''' marks .prj entries as not Unico. AddFile moves an existing entry (matched trimmed and
''' case-insensitively) to the end and returns False; otherwise it appends, dropping index 0 when
''' full. HasChanged fires after load, add and remove, but not after SaveRecent, which stores path,
''' date and time only.
''' </summary>
Public Class clsArchivosRecientes
    Structure Str_Archivo_Reciente
        Dim Archivo As String
        Dim Fecha As String
        Dim Hora As String
        Dim Unico As Boolean
    End Structure
    Private Structure Str_Locales
        Dim RutaApp As String
    End Structure
    Public Event HasChanged()
    Private Colec As List(Of Str_Archivo_Reciente)
    Private LC As Str_Locales

    Public Const TOTAL_HST = 24
    Public Sub New()
        Colec = New List(Of Str_Archivo_Reciente)
    End Sub
    Public Property RutaApp As String
        Get
            Return LC.RutaApp
        End Get
        Set(value As String)
            LC.RutaApp = value
        End Set
    End Property
    Public ReadOnly Property ItemsCount As Integer
        Get
            Return Colec.Count
        End Get
    End Property
    Default Public ReadOnly Property Item(Index As Integer) As Str_Archivo_Reciente
        Get
            If Index > Colec.Count - 1 Or Index < 0 Then
                Return New Str_Archivo_Reciente
            End If
            Return Colec.Item(Index)
        End Get
    End Property
    Public Sub LoadRecent()
        Dim SR As System.IO.StreamReader
        Dim Linea As String()
        Dim St As String
        Dim Str As Str_Archivo_Reciente
        Dim rst As Integer

        If Not System.IO.File.Exists(LC.RutaApp & "Recientes.ini") Then RaiseEvent HasChanged() : Exit Sub
        SR = New System.IO.StreamReader(LC.RutaApp & "Recientes.ini", System.Text.Encoding.UTF8)

        Try
            rst = 0
            Do
                St = SR.ReadLine
                If St Is Nothing Then Exit Do
                Linea = Split(St, vbTab)
                If System.IO.File.Exists(Linea(0)) Then
                    Str.Archivo = Linea(0)
                    Str.Fecha = Linea(1)
                    Str.Hora = Linea(2)
                    If Linea(0).EndsWith(".prj") Then
                        Str.Unico = False
                    Else
                        Str.Unico = True
                    End If

                    Colec.Add(Str)
                End If
                rst += 1
                If rst >= TOTAL_HST Then Exit Do
            Loop
        Catch ex As Exception

        End Try
        SR.Close()

        RaiseEvent HasChanged()
    End Sub
    Public Sub SaveRecent()
        Dim Sr As System.IO.StreamWriter
        Dim i As Integer
        Dim Str As Str_Archivo_Reciente
        Sr = New System.IO.StreamWriter(LC.RutaApp & "Recientes.ini", False, System.Text.Encoding.UTF8)
        For i = 0 To Colec.Count - 1
            Str = Colec(i)
            Sr.WriteLine(Str.Archivo & vbTab & Str.Fecha & vbTab & Str.Hora)
        Next
        Sr.Close()
    End Sub
    Public Function AddFile(ByVal FN As String) As Boolean
        Dim i As Integer
        Dim Rec As Str_Archivo_Reciente
        i = BuscarEnLaLista(FN)
        If i >= 0 Then
            Rec = Colec(i)
            Colec.RemoveAt(i)
            Colec.Add(Rec)
            RaiseEvent HasChanged()
            Return False
        End If
        Rec.Archivo = FN.Trim
        Rec.Fecha = Now.ToString("dd/MM/yyyy")
        Rec.Hora = Now.ToString("HH:mm")
        If Colec.Count >= TOTAL_HST Then Colec.RemoveAt(0)
        Colec.Add(Rec)
        RaiseEvent HasChanged()
        Return True
    End Function
    Public Sub Remove(FN As String)
        Dim Ref As Str_Archivo_Reciente
        For Each Ref In Colec
            If Ref.Archivo.ToLower = FN.ToLower Then
                Colec.Remove(Ref)
                RaiseEvent HasChanged()
                Exit Sub
            End If
        Next
    End Sub
    Private Function BuscarEnLaLista(ByVal FN As String) As Integer
        Dim i As Integer
        For i = 0 To Colec.Count - 1
            If Colec(i).Archivo.Trim.ToLower = FN.Trim.ToLower Then
                Return i
            End If
        Next
        Return -1
    End Function


End Class
