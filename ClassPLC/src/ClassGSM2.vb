Imports System.Windows.Forms

''' <summary>
''' The GSM module's configuration of a project. Prg_Sec is its section of the project file as the
''' editor reads and writes it: the header "GSM2]" and a line break, then the configuration the PLC
''' receives (as hexadecimal digits, which the compiler reads from [SECTION GSM2]). Configurar
''' shows the configuration for editing, after asking the editor for the project's variables
''' (GiveMeVarList, answered with SetEQU); Modificado tells whether it changed.
''' </summary>
Public Class ClassGSM2
    Public Event GiveMeVarList()
    Public Event GetVarMemAddress(ByVal EQ As ClassEQU.ClassEQU.Modelo_EQU, ByRef Addr As Integer)

    Public Property Prg_Sec As String = ""
    Public Property Modificado As Boolean
    Public ReadOnly Property EQUs As ClassEQU.ClassEQU

    Public Sub SetEQU(ByVal EQU As ClassEQU.ClassEQU)
        _EQUs = EQU
    End Sub

    ''' <summary>The configuration's text: Prg_Sec after its header.</summary>
    Private ReadOnly Property Texto As String
        Get
            Return Prg_Sec.Substring(Prg_Sec.IndexOf("]") + 1).Trim
        End Get
    End Property

    ''' <summary>The configuration's bytes from its text (hex digits; anything else is skipped).</summary>
    Public ReadOnly Property Bin As Byte()
        Get
            Dim Hex As String = New String(Texto.Where(Function(C) Uri.IsHexDigit(C)).ToArray)
            Return Enumerable.Range(0, Hex.Length \ 2).Select(Function(i) Convert.ToByte(Hex.Substring(i * 2, 2), 16)).ToArray
        End Get
    End Property

    Public Sub Configurar()
        RaiseEvent GiveMeVarList()
        Using F As New Form With {.Text = "GSM", .Width = 520, .Height = 360, .StartPosition = FormStartPosition.CenterParent, .MinimizeBox = False, .MaximizeBox = False}
            Dim T As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill, .Font = New Drawing.Font(Drawing.FontFamily.GenericMonospace, 9), .Text = Texto}
            Dim P As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
            Dim Ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
            Dim Cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
            P.Controls.AddRange({Cancel, Ok})
            F.Controls.AddRange({T, P})
            F.AcceptButton = Ok : F.CancelButton = Cancel
            If F.ShowDialog = DialogResult.OK AndAlso T.Text <> Texto Then
                Prg_Sec = If(T.Text = "", "", "GSM2]" & vbCrLf & T.Text & vbCrLf)
                Modificado = True
            End If
        End Using
    End Sub
End Class
