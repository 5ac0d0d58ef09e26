' Builds a description of one data-logger record as an ordered list of typed fields, reads a range
' of those records from a controller in 176-byte blocks through the ComMB link, decodes them into
' a table and exports that table to CSV. The descriptor ListView lstvDesc is the shared schema:
' the add buttons append rows whose third column holds the type tag, and the size calculations and
' the decoder walk its rows in list order. A read starts in cmdLeer_Click, which fills _Leer and
' clears Recibido, then Leer sends one request. Each COM_RtaGeneric reply appends its payload,
' then either re-arms the one-shot timer to send the next request or, after the last block, hands
' the buffer to AnaLeer. AnaLeer slices the buffer into records and fields, formatting integers
' and reals with ToFormat and packed calendar values with GetCalendarOfBin.
Imports System.Runtime.InteropServices
Imports System.Environment
Imports vb = Microsoft.VisualBasic
Imports System.Globalization
Imports InputBox
Imports FennoVik

Public Class FormDLR

    ''' <summary>
    ''' Index of the descriptor row that reorder, delete, rename and decimals edits act on; it is
    ''' set from the ListView selection, and DeleteItem keeps it at 0 or above.
    ''' </summary>
    Private _CurrentItem As Integer
    Private _Cols, _RegSize, _nReads As Integer
    ''' <summary>
    ''' State of the read in progress: record size, number of records, number of 176-byte block
    ''' requests, how many replies have arrived, and the start address sent with each request.
    ''' </summary>
    Private _Leer As s_Leer
    Public WithEvents COM As ClassComMB.ComMB
    Public MB As clsModBusRTUEth.ModBus1
    ''' <summary>
    ''' Payload bytes of all replies of the current read, concatenated in arrival order; it is
    ''' replaced with a new list at every read start.
    ''' </summary>
    Private Recibido As List(Of Byte)
    ''' <summary>
    ''' One-shot timer that spaces out block requests between replies.
    ''' </summary>
    Private WithEvents tmrRx As System.Timers.Timer
    Private resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDLR))
    Private Language As FormDataLoggerLang

    Private Structure s_Leer
        Public Lecturas_cantidad As Integer
        Public Lecturas_actual As Integer
        Public Reg_Bytes As Integer
        Public Reg_cantidad As Integer
        Public Direccion As Integer
    End Structure
    ''' <summary>
    ''' Overlay of an 8-byte value: every field starts at offset 0, 2, 4 or 6, so writing one view
    ''' and reading another reinterprets the same bytes; on a little-endian machine Byte3 is the
    ''' high byte of Int32_0.
    ''' </summary>
    <StructLayout(LayoutKind.Explicit)>
    Public Structure s_Union
        <FieldOffset(0)> Public Byte0 As Byte
        <FieldOffset(1)> Public Byte1 As Byte
        <FieldOffset(2)> Public Byte2 As Byte
        <FieldOffset(3)> Public Byte3 As Byte
        <FieldOffset(4)> Public Byte4 As Byte
        <FieldOffset(5)> Public Byte5 As Byte
        <FieldOffset(6)> Public Byte6 As Byte
        <FieldOffset(7)> Public Byte7 As Byte
        ''' <summary>
        ''' Ocupa las posciones del Byte0 y Byte1
        ''' </summary>
        <FieldOffset(0)> Public Int16_0 As Int16
        <FieldOffset(2)> Public Int16_1 As Int16
        <FieldOffset(4)> Public Int16_2 As Int16
        <FieldOffset(6)> Public Int16_3 As Int16

        <FieldOffset(0)> Public uInt16_0 As UInt16
        <FieldOffset(2)> Public uInt16_1 As UInt16
        <FieldOffset(4)> Public uInt16_2 As UInt16
        <FieldOffset(6)> Public uInt16_3 As UInt16

        <FieldOffset(0)> Public Int32_0 As Int32
        <FieldOffset(4)> Public Int32_1 As Int32

        <FieldOffset(0)> Public uInt32_0 As UInt32
        <FieldOffset(4)> Public uInt32_1 As UInt32

        <FieldOffset(0)> Public Sng0 As Single
        <FieldOffset(4)> Public Sng1 As Single

        <FieldOffset(0)> Public Lng As Long
        <FieldOffset(0)> Public uLng As ULong
        <FieldOffset(0)> Public Doble As Double
    End Structure

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        COM = New ClassComMB.ComMB(Me)
        tmrRx = New System.Timers.Timer
        ' With AutoReset False, each Start fires Elapsed once, so the next request goes out only
        ' when a reply re-arms the timer; SynchronizingObject raises Elapsed on the form's thread,
        ' so Leer and the UI code run there.
        tmrRx.AutoReset = False
        tmrRx.SynchronizingObject = Me
        tmrRx.Interval = 5

        ' Texts shown to the user come from this object; they stay Spanish until Idioma changes
        ' the culture.
        Language = New FormDataLoggerLang("es-es")

    End Sub
    ''' <summary>
    ''' ID del controlador
    ''' </summary>
    Public Property IdPLC As Byte
    ''' <summary>
    ''' Base area number added to the area computed from the start record in cmdLeer_Click; each
    ''' area step adds 1024 to the address sent.
    ''' </summary>
    Public Property Almacenamiento_Interno_Offset As Integer

    Public Sub Idioma(ByVal Lang As String)
        Language.SetCulture(Lang)
    End Sub
    ''' <summary>
    ''' Indica si ya se agrego un calendario
    ''' </summary>
    Private Function CalendadExists() As Boolean
        ' Only one calendar row is allowed per record; rows are recognised by the "cal" type tag
        ' in the third column.
        For Each item As ListViewItem In lstvDesc.Items
            If item.SubItems(2).Text = "cal" Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Calcula el tamaño del registro a leer en bytes
    ''' </summary>
    Private Function CalcRegSize() As Integer
        ' Sums the field widths of all descriptor rows: cal, int32 and real take 4 bytes, int16
        ' takes 2, and a row with any other tag adds nothing. Example: cal + int16 + real gives 10
        ' bytes.
        Dim RegSize As Integer = 0
        For Each item As ListViewItem In lstvDesc.Items
            Select Case item.SubItems(2).Text
                Case "cal" : RegSize += 4
                Case "int16" : RegSize += 2
                Case "int32" : RegSize += 4
                Case "real" : RegSize += 4
            End Select
        Next
        Return RegSize
    End Function

    Private Function ItemsRegSizes() As Integer()
        ' Same widths as CalcRegSize, but one entry per row in list order, so index i matches
        ' lstvDesc row i when AnaLeer slices a record.
        Dim T As New List(Of Integer)
        For i As Integer = 0 To lstvDesc.Items.Count - 1
            Select Case lstvDesc.Items(i).SubItems(2).Text
                Case "cal" : T.Add(4)
                Case "int16" : T.Add(2)
                Case "int32" : T.Add(4)
                Case "real" : T.Add(4)
            End Select
        Next
        Return T.ToArray

    End Function
    Private Sub SubirItem()
        ' Moves the current row up by copying the row above it to just below it and then deleting
        ' the original. With [A,B,C] and B current, a clone of A goes to index 2, giving
        ' [A,B,A,C]; removing index 0 leaves [B,A,C] with B at index 0.
        If _CurrentItem <= 0 Or _CurrentItem >= lstvDesc.Items.Count - 0 Then Exit Sub
        Dim LstItem As ListViewItem = lstvDesc.Items(_CurrentItem - 1)
        lstvDesc.Items.Insert(_CurrentItem + 1, LstItem.Clone)
        lstvDesc.Items.RemoveAt(_CurrentItem - 1)
        _CurrentItem -= 1
        lstvDesc.Items(_CurrentItem).Selected = True
        Exit Sub
    End Sub
    Private Sub BajarItem()
        ' The last row cannot move down. With [A,B,C] and A current, B is cloned and removed,
        ' giving [A,C], then inserted at index 0, giving [B,A,C] with A now at index 1.
        If _CurrentItem < 0 Or _CurrentItem >= lstvDesc.Items.Count - 1 Then Exit Sub
        Dim LstItem As ListViewItem = lstvDesc.Items(_CurrentItem + 1).Clone()
        lstvDesc.Items.RemoveAt(_CurrentItem + 1)
        _CurrentItem += 1
        lstvDesc.Items.Insert(_CurrentItem - 1, LstItem)
        lstvDesc.Items(_CurrentItem).Selected = True
        Exit Sub
    End Sub
    Private Sub DeleteItem()
        If _CurrentItem < 0 Or _CurrentItem >= lstvDesc.Items.Count Then Exit Sub
        lstvDesc.Items.RemoveAt(_CurrentItem)
        ' After removal the previous row becomes current. Deleting row 0 keeps the index at 0 so
        ' it never goes negative, and selection is skipped when the list has become empty.
        _CurrentItem -= 1
        If _CurrentItem < 0 Then _CurrentItem = 0
        If lstvDesc.Items.Count = 0 Then Exit Sub
        lstvDesc.Items(_CurrentItem).Selected = True
    End Sub
    ''' <summary>
    ''' El método emplea la coleccion lstvDesc para convertir el array de bytes al valor correcto
    ''' </summary>
    Private Function RegToString(ByVal Index As Integer, ByVal Dat As Byte()) As String
        Dim item As ListViewItem = lstvDesc.Items(Index)
        Dim Resp As String
        Select Case item.SubItems(2).Text
            Case "cal"
                'Obtener calenday a partir del valor int32
                Resp = GetCalendarOfBin(Dat)
                Resp = BitConverter.ToInt16(Dat, 0).ToString
            Case "int32"
                Resp = BitConverter.ToInt32(Dat, 0).ToString
            Case "real"
                Resp = BitConverter.ToSingle(Dat, 0).ToString
        End Select
    End Function
    ''' <summary>
    ''' Decodes a 32-bit calendar value whose bits 25..31 hold a year count and whose bits 0..24
    ''' hold the seconds elapsed since the start of that year.
    ''' </summary>
    Private Function GetCalendarOfBin(ByVal Dat() As Byte) As String
        Dim DaysInMonth() As Integer = {0, 31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
        Dim IsLeapYear As Integer
        Dim s, m, d As s_Union
        Dim i, j, k, l As s_Union
        l.Int32_0 = BitConverter.ToInt32(Dat, 0)
        s.Int32_0 = l.Int32_0
        ' Extraer Año del ultimo byte
        s.Byte0 = s.Byte3

        ' The high byte has just been copied down, so shifting right by one and masking with &H7F
        ' leaves bits 25..31 of the original value as the year, 0 to 127.
        s.Int32_0 >>= 1
        s.Int32_0 = s.Int32_0 And &H7F
        'Año bisiesto multiplo de 4 y diferente de 0
        IsLeapYear = CInt(s.Int32_0 Mod 4 = 0 And s.Int32_0 <> 0)
        ' The checkbox gives every year a 28-day February.
        If chkIgnoraBisiesto.Checked Then IsLeapYear = 0

        're-extraer los segundos desde el dia
        l.Int32_0 = l.Int32_0 And &H1FFFFFF 'Tomar solo la parte de dias y segundos
        ' Day of year, counted from 1. For example, 5,270,400 seconds is exactly 61 days, so Ds =
        ' 62.
        Dim Ds As Integer = l.Int32_0 \ (24 * 60 * 60) + 1  'Dias desde el 1I 
        i.Int32_0 = l.Int32_0 Mod (24 * 60 * 60) 'Segundos desde el inicio del dia

        'calcular Dia/mes
        Dim Dtot As Integer = 0, IsLeapMonth As Integer = 0
        Dim Day_Month_Year As String

        ' Walks the months, accumulating days until the running total reaches Ds. Non-leap trace
        ' with Ds = 62: the totals are 0, 31, 59, 90; at f = 3 the total 90 is at least 62,
        ' March's 31 is taken back to 59, and the result is month 3, day 3.
        For f As Integer = 0 To 12
            Dtot += DaysInMonth(f)
            If IsLeapYear Then
                ' In a leap year, day 60 is answered directly as 29 February before month 2 is
                ' reached.
                If f = 1 And Ds = 60 Then  'Si es 29 de Febrero
                    m.Int32_0 = 2 : d.Int32_0 = 29 : Exit For
                End If
                ' From February on in a leap year the total gets one extra day, and IsLeapMonth
                ' takes it back when February itself is the match. Ds = 59 gives a total of 60 at
                ' f = 2; minus 29 leaves 31, so 28 February. Ds = 61 falls to 1 March.
                If f = 2 Then IsLeapMonth = 1 : Dtot += 1
                If f > 2 Then IsLeapMonth = 0
            End If
            'Rutina de busqueda del Mes
            If Dtot >= Ds Then 'encontramos el Mes??
                Dtot -= (DaysInMonth(f) + IsLeapMonth) 'Restar los dias del mes si se pasó
                m.Int32_0 = f      'Guardar el Mes
                Ds -= Dtot        'Calcular el dia del mes
                d.Int32_0 = Ds
                Exit For
            End If
        Next
        ' Redondear y extraer hh:nn y nn:ss
        Ds = i.Int32_0 \ (60 * 60) ' Horas = segundos\(segundos por hora)
        j.Int32_0 = i.Int32_0 Mod (60 * 60)   'Obtener los segundos restantes
        i.Int32_0 = Ds 'Almacenar las horas
        Ds = j.Int32_0 \ 60   'Calcular los minutos
        k.Int32_0 = j.Int32_0 Mod 60  'Calcular los segundos restantes
        j.Int32_0 = Ds 'Almacenar los minutos

        'Ahora construyamos el string a partir de estos datos
        Day_Month_Year = s.Int32_0.ToString & "/" & _
                m.Int32_0.ToString & "/" & _
                d.Int32_0 & " " & _
                i.Int32_0.ToString("d2") & ":" & _
                j.Int32_0.ToString("d2") & ":" & _
                k.Int32_0.ToString("d2")
        ' The result reads year/month/day hh:mm:ss with only the time parts zero-padded, for
        ' example 5/3/3 12:34:56.
        Return Day_Month_Year
    End Function
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


    End Sub
    Private Sub FormDLR_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Each teardown step has its own Try, so a failure in one still lets the link be released
        ' and disposed.
        Try
            COM.Abort()
        Catch ex As Exception

        End Try
        Try
            COM.ReleaseCOM()
        Catch ex As Exception

        End Try
        Try
            COM.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdAddCal_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddCal.Click
        Dim LastItem As Integer = lstvDesc.Items.Count
        ' A second calendar is refused with a message, and no row is added.
        If CalendadExists() Then
            lbInf.Text = Language.GetString("vb_yealfh") ' "You have already add a calendar yet!"
            Exit Sub
        End If
        ' Row columns: 0 is the display name, 1 is the width text for the calendar or the decimals
        ' count for numbers, 2 is the type tag read by the size and decode code, and 3 is the
        ' header used in the read table.
        lstvDesc.Items.Add(Language.GetString("vb_clndr")) ' "Calendar")
        lstvDesc.Items(LastItem).SubItems.Add("32 bit")
        lstvDesc.Items(LastItem).SubItems.Add("cal")
        lstvDesc.Items(LastItem).SubItems.Add("YY/MM/DD hh:mm:ss")
        LastItem = CalcRegSize()
        ' Shows the record size in bytes and in 16-bit registers, for example 10 bytes and 5
        ' items.
        lbRegInf.Text = LastItem.ToString & " Bytes" & vbNewLine & (LastItem / 2).ToString & " items"
        lbInf.Text = ""
    End Sub

    Private Sub cmdAddInt16_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddInt16.Click
        Dim LastItem As Integer = lstvDesc.Items.Count
        lstvDesc.Items.Add("int16")
        ' A blank decimals column means ToFormat shows the raw integer until a decimals count is
        ' chosen.
        lstvDesc.Items(LastItem).SubItems.Add(" ")
        lstvDesc.Items(LastItem).SubItems.Add("int16")
        lstvDesc.Items(LastItem).SubItems.Add("Reg.") ' Register
        LastItem = CalcRegSize()
        lbRegInf.Text = LastItem.ToString & " Bytes" & vbNewLine & (LastItem / 2).ToString & " items"
        lbInf.Text = ""
    End Sub

    Private Sub cmdAddInt32_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddInt32.Click
        Dim LastItem As Integer = lstvDesc.Items.Count
        lstvDesc.Items.Add("int32")
        lstvDesc.Items(LastItem).SubItems.Add(" ")
        lstvDesc.Items(LastItem).SubItems.Add("int32")
        lstvDesc.Items(LastItem).SubItems.Add("Reg.")
        LastItem = CalcRegSize()
        lbRegInf.Text = LastItem.ToString & " Bytes" & vbNewLine & (LastItem / 2).ToString & " items"
        lbInf.Text = ""
    End Sub

    Private Sub cmdAddReal_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddReal.Click
        Dim LastItem As Integer = lstvDesc.Items.Count
        lstvDesc.Items.Add("real")
        lstvDesc.Items(LastItem).SubItems.Add(" ")
        lstvDesc.Items(LastItem).SubItems.Add("real")
        lstvDesc.Items(LastItem).SubItems.Add("Reg.")
        LastItem = CalcRegSize()
        lbRegInf.Text = LastItem.ToString & " Bytes" & vbNewLine & (LastItem / 2).ToString & " items" ' Register
        lbInf.Text = ""
    End Sub

    '================================================================================================
    ' Lista de opciones
    '================================================================================================
    ''' <summary>
    ''' Según el elemento de la colección escojido en el momento en que se abre el clic derecho, se hará habilitará el formato o no
    ''' Esto se debe a que los valores de tipo cal por obvias razones no tiene formato
    ''' </summary>
    Private Sub cmsLstvDesc_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsLstvDesc.Opening
        Try
            ' The Try covers an empty list, where indexing _CurrentItem throws and cbDecimales
            ' keeps its previous state; decimal counts do not apply to calendar rows.
            If lstvDesc.Items(_CurrentItem).SubItems(2).Text = "cal" Then
                cbDecimales.Enabled = False
            Else
                cbDecimales.Enabled = True
            End If
        Catch ex As Exception

        End Try

        If _CurrentItem < 0 Then
            mnSubir.Enabled = False
            mnBajar.Enabled = False
            mnEliminar.Enabled = False
        Else
            mnSubir.Enabled = True
            mnBajar.Enabled = True
            mnEliminar.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Elimina un item de la lista en uso
    ''' </summary>
    Private Sub mnEliminar_Click(sender As System.Object, e As System.EventArgs) Handles mnEliminar.Click
        DeleteItem()
    End Sub
    ''' <summary>
    ''' Sube un registro del listview
    ''' </summary>
    Private Sub mnSubir_Click(sender As System.Object, e As System.EventArgs) Handles mnSubir.Click
        SubirItem()
    End Sub
    ''' <summary>
    ''' Baja un registro del listview
    ''' </summary>
    Private Sub mnBajar_Click(sender As System.Object, e As System.EventArgs) Handles mnBajar.Click
        BajarItem()
    End Sub
    Private Sub lstvDesc_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstvDesc.SelectedIndexChanged
        If lstvDesc.SelectedItems.Count = 0 Then Exit Sub
        ' The first selected index becomes the current row; clearing the selection leaves the
        ' previous index in place.
        _CurrentItem = lstvDesc.SelectedIndices(0)
    End Sub

    Private Sub lstvDesc_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstvDesc.MouseDown

    End Sub

    Private Sub lstvDesc_ItemSelectionChanged(sender As Object, e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lstvDesc.ItemSelectionChanged

    End Sub

    Private Sub lstvDesc_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles lstvDesc.KeyDown
        ' Alt with an arrow key moves the current row and Alt+Delete removes it; the split cursor
        ' marks this mode until KeyUp sees no modifier held.
        If e.Alt And Not e.Shift And Not e.Control Then
            lstvDesc.Cursor = Cursors.VSplit
            If e.KeyCode = Keys.Up Then e.Handled = True : SubirItem()
            If e.KeyCode = Keys.Down Then e.Handled = True : BajarItem()
            If e.KeyCode = Keys.Delete Then e.Handled = True : DeleteItem()
        End If
    End Sub

    Private Sub lstvDesc_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles lstvDesc.KeyUp
        If Not e.Alt And Not e.Shift And Not e.Control Then
            lstvDesc.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub cbDecimales_Click(sender As Object, e As System.EventArgs) Handles cbDecimales.Click

        If lstvDesc.SelectedItems.Count = 0 Then Exit Sub

        ' Writes the chosen decimals count into column 1 of the current row, which ToFormat reads
        ' when the data are decoded.
        lstvDesc.Items(_CurrentItem).SubItems(1).Text = cbDecimales.Text
    End Sub

    Private Sub cbDecimales_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbDecimales.SelectedIndexChanged

    End Sub

    Private Sub cbDecimales_TextChanged(sender As Object, e As System.EventArgs) Handles cbDecimales.TextChanged
        If lstvDesc.SelectedItems.Count = 0 Then Exit Sub
        ' Typed text is stored the same way, so ToFormat must later parse it as a whole number.
        lstvDesc.Items(_CurrentItem).SubItems(1).Text = cbDecimales.Text
    End Sub
    '================================================================================================
    ' Pagina de Lectura
    '================================================================================================

    ''' <summary>
    ''' Botón desencadenador de la lectura
    ''' </summary>
    Private Sub cmdLeer_Click(sender As System.Object, e As System.EventArgs) Handles cmdLeer.Click
        If lstvDesc.Items.Count = 0 Then Exit Sub
        _nReads = CalcRegSize() / 2 'Numero de reads a leer: cal:2 int16:1, int32:2, real:2
        _Cols = lstvDesc.Items.Count
        ' The read table gets a "#" record-number column, followed by one column per descriptor
        ' row titled from column 3.
        lstvRead.Columns.Clear()
        lstvRead.Columns.Add("#")
        For Each Col As ListViewItem In lstvDesc.Items
            lstvRead.Columns.Add(Col.SubItems(3).Text)
        Next
        _Leer.Reg_Bytes = CalcRegSize()
        _Leer.Reg_cantidad = CInt(nmRegsToRead.Value)
        ' Number of 176-byte block requests, rounded up: 20 records of 14 bytes make 280 bytes,
        ' and 280 \ 176 = 1 with a remainder, so 2 requests.
        _Leer.Lecturas_cantidad = (nmRegsToRead.Value * _Leer.Reg_Bytes) \ 176 '(88[Bytes en c/lectura @ 56000]*2)
        ' Si el resultado tiene fracción
        If (nmRegsToRead.Value * _Leer.Reg_Bytes) Mod (88 * 2) <> 0 Then
            _Leer.Lecturas_cantidad += 1
        End If
        ' Las Lecturas se hace en bloques de 176 bytes: 88 para el read 1 y 88 para el Read2
        Dim AreaPLC, DirPLC As Integer
        AreaPLC = Almacenamiento_Interno_Offset
        'Agregar los Regs de la dir base
        ' Agregar el area referente a la dirección deseada
        AreaPLC += (nmReadFrom.Value * _Leer.Reg_Bytes) \ (512 + 2 * 8) '512+2*8 = 88*2=176 + 352
        ' El restante de la división corresponde al offset del ultimo DirPLC....
        DirPLC = (nmReadFrom.Value * _Leer.Reg_Bytes) Mod (512 + 2 * 8)
        _Leer.Direccion = AreaPLC * 1024 + DirPLC
        ' The reply counter and buffer must be reset before Leer, because COM_RtaGeneric counts
        ' replies from zero and appends to Recibido.
        _Leer.Lecturas_actual = 0
        Recibido = New List(Of Byte)
        TabControl1.SelectedTab = TabControl1.TabPages(1)
        lstvRead.Items.Clear()
        ' Only the first request is sent here; the rest are driven by replies through
        ' COM_RtaGeneric and tmrRx.
        Leer()

        Cursor = Cursors.Default

    End Sub

    '==============================================================
    ' Fly menu cambio de nombre
    '==============================================================

    Private Sub mnNombre_Click(sender As System.Object, e As System.EventArgs) Handles mnNombre.Click
        Dim InBox As New clsInBox
        InBox.Message = Language.GetString("vb_AsCa") 'Asigne una descripción corta (Hasta 20 Caracteres):
        InBox.Title = Language.GetString("vb_name") 'Nombre de la variable
        ' Rename is ignored when no valid row is current; the new text goes to column 3 and
        ' becomes a read-table header at the next read.
        If _CurrentItem < 0 Or _CurrentItem >= lstvDesc.Items.Count Then Exit Sub
        InBox.Text = lstvDesc.Items(_CurrentItem).SubItems(3).Text
        If InBox.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            InBox = Nothing
            Exit Sub
        End If
        lstvDesc.Items(_CurrentItem).SubItems(3).Text = InBox.Text
        InBox = Nothing
    End Sub
    Private Sub mnNombre_DropDownOpening(sender As Object, e As System.EventArgs) Handles mnNombre.DropDownOpening

    End Sub

    Private Sub mnNombre_DropDownOpened(sender As Object, e As System.EventArgs) Handles mnNombre.DropDownOpened

    End Sub

    Private Sub Leer()
        'Enviar comando de lectura a al PLC
        Dim Req(7) As Byte
        Dim RegsXBlock As Byte = 176
        Dim Directive As Byte = 0
        ' The directive marks the request's place in the sequence: 1 for the first, &HFF for the
        ' last and 0 in between. &HFE is used when one request is the whole read, and it overrides
        ' the first-request mark.
        If _Leer.Lecturas_actual = 0 Then Directive = &H1
        If _Leer.Lecturas_actual = _Leer.Lecturas_cantidad - 1 Then Directive = &HFF
        ' Verificar si solo hay una lectura pendiente
        If _Leer.Lecturas_cantidad = 1 Then Directive = &HFE
        ' Request layout: byte 0 is 12, byte 1 is the block size of 176, byte 3 is the directive,
        ' and bytes 5..7 are the 24-bit start address, low byte first. The same Direccion goes out
        ' with every request of a read.
        Req(0) = 12
        Req(1) = RegsXBlock
        Req(2) = 0
        Req(3) = Directive 'ByteDirective
        Req(4) = 0
        Req(5) = CByte(_Leer.Direccion And &HFF)
        Req(6) = CByte((_Leer.Direccion >> 8) And &HFF)
        Req(7) = CByte((_Leer.Direccion >> 16) And &HFF)
        ' Sent as function code 18 to unit IdPLC; the reply comes back as a RtaGeneric event.
        COM.SendGeneric(CByte(IdPLC), 18, Req)

    End Sub

    '=======================================================================================
    '   Analizar lo leido
    '=======================================================================================
    Private Sub AnaLeer()
        Dim NumFrames, i, j, f As Integer
        Dim Val As String
        Cursor = Cursors.WaitCursor
        Dim Tmp(_Leer.Reg_Bytes - 1) As Byte
        Dim CurBytes() As Byte
        Dim ItSize() As Integer
        'Obtengo la profundidad del read en Nro de Registros
        'Necesitamos determinar cual es la longitud del registro individual
        NumFrames = (Recibido.Count - 0) \ _Leer.Reg_Bytes
        If NumFrames > _Leer.Reg_cantidad Then NumFrames = _Leer.Reg_cantidad
        ItSize = ItemsRegSizes()
        For j = 0 To NumFrames - 1
            ' Each record is copied out to Tmp, then cut into fields by the widths from
            ' ItemsRegSizes, with f as the running byte offset.
            Recibido.CopyTo((j * _Leer.Reg_Bytes) + 0, Tmp, 0, _Leer.Reg_Bytes)
            f = 0

            Dim lsvItm As New ListViewItem
            lsvItm.Text = (j + 1).ToString 'Numero del grupo de items
            For i = 0 To ItSize.Length - 1
                'Extraer Cada item 
                ReDim CurBytes(ItSize(i) - 1) 'Ajustar el array de N bytes
                Array.Copy(Tmp, f, CurBytes, 0, ItSize(i))
                f += ItSize(i) 'Correr el puntero del array
                'Ahora descifrar de acuerdo a la información de la colección Items
                Select Case lstvDesc.Items(i).SubItems(2).Text
                    Case "cal" : Val = GetCalendarOfBin(CurBytes)
                    Case "int16" : Val = BitConverter.ToInt16(CurBytes, 0).ToString : Val = ToFormat(Val, i)
                    Case "int32" : Val = BitConverter.ToInt32(CurBytes, 0).ToString : Val = ToFormat(Val, i)
                    Case "real" : Val = BitConverter.ToSingle(CurBytes, 0).ToString : Val = ToFormat(Val, i)
                End Select
                lsvItm.SubItems.Add(Val)

            Next
            lstvRead.Items.Add(lsvItm)
        Next
        Cursor = Cursors.Default
    End Sub
    Private Function ToFormat(ByVal N As String, ByVal iFrmt As Integer) As String
        Dim frm As String = lstvDesc.Items(iFrmt).SubItems(2).Text
        Dim Dec As String = lstvDesc.Items(iFrmt).SubItems(1).Text
        ' Separator of the installed UI culture, used when inserting the decimal point into
        ' integers.
        Dim RegionalSep As String = My.Computer.Info.InstalledUICulture.NumberFormat.NumberDecimalSeparator
        'Verificar si es numerico
        If Dec = "" Or Dec = " " Then Return N
        Dim n_dec As Integer
        n_dec = CInt(Dec)
        Dim s As String
        Dim i As Integer
        Select Case frm
            ' Reals are rounded with a format string holding n_dec zeros after the point; for
            ' example, 2 gives "0.00", and 3.14159 shows as 3.14.
            Case "real" : Dec = "0" : If n_dec > 0 Then Dec &= "." & New String("0", n_dec)
                Return CStr(CSng(N).ToString(Dec))
            Case Else
                ' Integers are treated as fixed-point: the point is inserted n_dec digits from the
                ' right, with the sign kept in front.
                N = N.Trim
                s = ""

                'Verificar si tiene signo
                If N.StartsWith("-") Then
                    s = "-" : N = N.Replace("-", "")
                End If
                'Recortar la cadena
                If N.Length <= n_dec Then
                    i = n_dec - N.Length
                    N = s & "0" & RegionalSep & New String("0", i) & N
                Else
                    i = N.Length - n_dec
                    N = s & N.Substring(0, i) & RegionalSep & N.Substring(i)
                End If
                Return N
        End Select

    End Function

    '=============================================================================
    ' Eventos del Com
    '=============================================================================

    Private Sub COM_Recibido4x(data() As Short, nRxBytes As Integer) Handles COM.Recibido4x

    End Sub

    Private Sub COM_Recibido3x(data() As Short, nRxBytes As Integer) Handles COM.Recibido3x

    End Sub

    Private Sub COM_RtaGeneric(Rx() As Byte) Handles COM.RtaGeneric
        ' Replies of 10 bytes or fewer add nothing and are not counted, so the check below re-arms
        ' the timer and the same request is sent again.
        If Rx.Length > 10 Then
            Dim nBytes, nSkipHeader As Integer
            'Ajustar los bytes a extraer según el medio
            ' Both framings reach here with the unit id first (ComMB drops the Modbus TCP header);
            ' RTU ends in a 2-byte CRC, and the TCP buffer keeps its 6 header bytes' length at the end.
            If COM.Protocolo = clsModBusRTUEth.ModBus1.e_Protocolo.RTU Then nBytes = Rx.Length - 12 : nSkipHeader = 10 Else nBytes = Rx.Length - 16 : nSkipHeader = 10

            Dim T(nBytes - 1) As Byte
            Array.Copy(Rx, nSkipHeader, T, 0, nBytes)
            Recibido.AddRange(T)
            ' Each accepted reply advances the counter that Leer uses to choose the directive.
            _Leer.Lecturas_actual += 1
            lbInf.Text = Language.GetString("vb_lctr") & _Leer.Lecturas_actual.ToString & ", " & nBytes.ToString & " bytes" ' "Lectura Nro: "
        End If

        ' After the last expected block the collected payload is decoded; otherwise the next
        ' request follows 5 ms later from tmrRx.
        If _Leer.Lecturas_actual >= _Leer.Lecturas_cantidad Then
            AnaLeer()

        Else
            tmrRx.Start()

        End If
    End Sub

    Private Sub COM_WatchDog() Handles COM.WatchDog

    End Sub

    Private Sub COM_SockArrival(NumBytes As Integer, Remote As String, Measured As Integer) Handles COM.SockArrival

    End Sub

    Private Sub COM_ErrorCRC(nRxBytes As Integer, RxBytes() As Byte) Handles COM.ErrorCRC

    End Sub

    Private Sub COM_ErrorComunicacion(nRxBytes As Integer, RxBytes() As Byte) Handles COM.ErrorComunication

    End Sub

    Private Sub COM_UnlockMe() Handles COM.UnlockMe

    End Sub

    Private Sub COM_Identific(Msg As String, NextMsg As Integer) Handles COM.Identific

    End Sub

    Private Sub COM_WriteSuccess(Area As ClassComMB.ComMB.AreasModBus) Handles COM.WriteSuccess

    End Sub

    Private Sub COM_Recibido0x(data() As Short, nRxBytes As Integer) Handles COM.Recibido0x

    End Sub

    Private Sub COM_Recibido1x(data() As Short, nRxBytes As Integer) Handles COM.Recibido1x

    End Sub

    Private Sub COM_RtaDesc(Rx() As Byte, Msg As String) Handles COM.RtaDesc

    End Sub

    Private Sub COM_RtdoEscrit(Rtdo As Boolean) Handles COM.RtdoEscrit

    End Sub

    Private Sub cbBaudios_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbBaudios.SelectedIndexChanged
        ' The selected text must be numeric; it becomes the link's baud rate.
        COM.Baudios = CInt(cbBaudios.Text)
    End Sub

    Private Sub tmrRx_Elapsed(sender As System.Object, e As System.Timers.ElapsedEventArgs) Handles tmrRx.Elapsed
        ' Runs on the form's thread through SynchronizingObject and sends the next block request.
        Leer()
    End Sub
    '========================================================================================================
    '   Exportar a csv
    '========================================================================================================
    Private Sub cmdExpCSV_Click(sender As Object, e As System.EventArgs) Handles cmdExpCSV.Click
        Cursor = Cursors.WaitCursor
        Dim saveFd As New SaveFileDialog
        saveFd.Filter = "CSV (*.csv)|*.csv"
        saveFd.FileName = ""
        saveFd.Title = Language.GetString("vb_sccsv") 'Exportar lectura como archivo csv
        saveFd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        If saveFd.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            saveFd.Dispose() : Cursor = Cursors.Default : Exit Sub
        End If
        ' The read table, headers included, is written to the chosen file; the status label then
        ' shows ClassCSV's message or its error.
        Dim C As New ClassCSV
        If C.ListView_to_CSV(lstvRead, saveFd.FileName, ClassCSV.e_FileOptions.ConEncabezados) Then
            lbInf.Text = C.LastMessage
        Else
            lbInf.Text = C.LastError
        End If
        saveFd.Dispose()
        C = Nothing
        Cursor = Cursors.Default
    End Sub
End Class
