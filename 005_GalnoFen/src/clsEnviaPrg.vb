''' <summary>
''' The program's transfer of programs and sources to and from the PLC (sends them through the
''' channel the user chose: serial or Ethernet). Parent is the main window, which shows its
''' messages; Baudios the speed of the serial channel. The transfer requests belong to the PLC
''' work of the main window (Enviar, Recibir_Del_PLC).
''' </summary>
Public Class clsEnviaPrg
    Public Enum e_Canal
        Serie = 0
        Ethernet = 1
    End Enum

    ''' <summary>How a transfer ended (TransaccionConcluida).</summary>
    Public Enum e_situaciones
        Enviado_Modbus_Ok
        ErrEnvio
        ErrorCom
        SinRta
        SinArchivo
        PuertoOcupado
        Download_SourceCode_Ok
    End Enum

    Public Event ProgRecibido(ByVal Recibido() As Byte)
    Public Event FuenteBajada(ByVal Recibido() As Byte, ByVal FileName As String, ByVal FilePath As String)
    Public Event MensajeNuevo(ByVal Msg As String)
    Public Event TransaccionConcluida(ByVal Msg As String, ByVal Sts As e_situaciones)

    Public Property Parent As Form
    Public Property Baudios As Integer = 9600
End Class
