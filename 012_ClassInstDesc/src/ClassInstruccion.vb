''' <summary>
''' One mnemonic of the instruction set with all its variants (SubInstr, keyed by the upper-case
''' signature such as "ADD__INT,C16,").
''' </summary>
Public Class ClassInstruccion
    ''' <summary>
    ''' The bits of ClassSubInstruccion.E_FLAGS, plus those only an instruction carries, on bits
    ''' that E_FLAGS leaves free.
    ''' </summary>
    Enum e_Flags
        EsTemporizador = ClassSubInstruccion.E_FLAGS.Is_Tp
        EsContador = ClassSubInstruccion.E_FLAGS.Is_Ct
        EsLabel = CInt(2 ^ 6)             'Its arguments may be labels
        Es_Punto_Decimal = CInt(2 ^ 15)   'Constant times may carry decimals (scaled by DecTP)
        TMR_CTR_32Bits = CInt(2 ^ 17)     'Constant times are not scaled
        CntAdmiteLectura = CInt(2 ^ 20)   'A counter argument is taken as the counter itself
    End Enum

    Public Property Nombre As String = ""
    Public Property NombreRaiz As String = ""
    Public Property FLAGS As e_Flags
    Public Property Grupo As ClassSubInstruccion.E_Grupo
    Public Property Descripcion As String = ""
    Public Property SubInstr As New Dictionary(Of String, ClassSubInstruccion)
End Class
