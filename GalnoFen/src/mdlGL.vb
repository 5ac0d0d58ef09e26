' Declares Win32 calls and the editor's shared state, and loads and saves user settings in
' WinEdit.ini under GL.RutaAppData. GetIni reads each setting through frmEdit.FennoVik's GetIni
' into the module-wide GL structure, parsing colours from comma-separated A,R,G,B text. SaveIni
' writes the same keys back to section Cfg in a form GetIni can read again. Both subs set
' frmEdit.FennoVik.IniFile before any other ini access, so GL.RutaAppData must already hold a
' folder path ending in a separator. A key renamed in one sub must be renamed in the other, or the
' setting is lost on restart.
Imports FennoVik

Module mdlGL

    ''' <summary>
    ''' Single shared instance of the settings and state. Globales is a value type, so copying GL
    ''' into a local variable copies every field, and changes must be made on GL itself to be seen
    ''' elsewhere.
    ''' </summary>
    Public GL As Globales
    Public LastFileFIFO As Queue(Of String)

    ''' <summary>
    ''' Handles and parameters are declared as Integer here, and the caret calls below take IntPtr;
    ''' callers must pass the matching type to each declaration.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function LockWindowUpdate Lib "user32" (ByVal hWnd As Integer) As Integer
    ''' <summary>
    ''' Caret helpers work on the window that owns the keyboard focus: CreateCaret must come before
    ''' SetCaretPos and ShowCaret, and DestroyCaret releases it.
    ''' </summary>
    Public Declare Function CreateCaret Lib "user32" (ByVal hwnd As IntPtr, ByVal hbm As IntPtr, ByVal cx As Integer, ByVal cy As Integer) As Integer
    Public Declare Function DestroyCaret Lib "user32" Alias "DestroyCaret" () As Integer
    Public Declare Function SetCaretPos Lib "user32" Alias "SetCaretPos" (ByVal x As Integer, ByVal y As Integer) As Integer
    Public Declare Function ShowCaret Lib "user32" Alias "ShowCaret" (ByVal hwnd As IntPtr) As Integer
    Public Declare Function HideCaret Lib "user32" Alias "HideCaret" (ByVal hwnd As IntPtr) As Integer
    ''' <summary>
    ''' Win32 message codes passed as wMsg to SendMessage. Codes at or above WM_USER (&amp;H400)
    ''' belong to rich-edit controls, e.g. PosFromChar = &amp;H426 = WM_USER + &amp;H26.
    ''' </summary>
    Public Enum E_EditMessages As Integer
        LineIndex = &HBB
        LineFromChar = &HC9
        PosFromChar = &H426
        GetFirstVisibleLine = &HCE
        CharFromPos = &HD7
        WM_SETREDRAW = &HB
        WM_USER = &H400
        EM_GETEVENTMASK = &H43B
        EM_SETEVENTMASK = &H445
    End Enum
    Public Structure S_AskRet
        Public Nombre As String
        Public Ruta As String
        Public ROM As String
        Public Modelo As String
        Public DefROM As String
        Public IdPLC As Integer
        Public LadderWizard As Boolean
        Public SingleFileProject As Boolean
    End Structure
    ''' <summary>
    ''' Connection settings. IP, IpPort, PuertoSerie and CanalPrg are persisted by GetIni and
    ''' SaveIni. AlargueTiempo is neither read nor written in this module.
    ''' </summary>
    Public Structure s_COM
        Public IP As String
        Public IpPort As UShort 'puerto de la ip
        Public PuertoSerie As Integer
        Public CanalPrg As clsEnviaPrg.e_Canal
        Public AlargueTiempo As Integer
    End Structure
    ''' <summary>
    ''' Each field is stored in the ini under a key with the same name, as comma-separated A,R,G,B
    ''' text.
    ''' </summary>
    Public Structure s_Colores
#Region "--- Colores ---"
        Public Fondo As Color
        Public FondoNum As Color
        Public Frente As Color
        Public FrenteNum As Color
        Public KeyWords As Color
        Public Coments As Color
        Public Errores As Color
        Public BookMark As Color
#End Region

#Region "-- Colores del Diagrama de Escalera --"
        Public LDR_Cableado As Color
        Public LDR_MntrOn As Color
        Public LDR_ColorTextVar As Color
        Public LDR_ColorNetName As Color
        Public LDR_ColorNetDesc As Color
        Public LDR_ColorObjPins As Color
        Public LDR_ColorSelection As Color
        Public LDR_ColorHighlightNode As Color
        Public LDR_ColorVarMonr As Color
#End Region
    End Structure
    Public Structure Modelo_Estados
        Public TipoPLC As String
        Public PermisoDescompilar As Boolean
    End Structure
    Public Structure Globales
        Public RutaApp As String
        Public RutaAppData As String
        Public RutaTmp As String
        Public DescriptorFile As String
        Public DirOfLastAccessFile As String
        Public Sts As Modelo_Estados
        Public PrgRecibido As Byte()
        Public SizeOfFont As Single
        Public NoChkSintaxis As Boolean
        Public NoTooltipHelp As Boolean
        Public IniciarMaximizado As Boolean
        Public LastBinNameSaved As String
        Public LastDescompSaved As String
        Public COM As s_COM
        Public Colores As s_Colores
        Public FrmMain As frmEdit
        Public _IdDetectada As Byte
        Public CloseCancel As Boolean
        Public Update_LastCheck As Date
        Public Update_CheckEneble As Boolean
        Public PnlTools_DelayExpnd As Integer
        Public NoSplash As Boolean
        Public UseIntHlpViewer As Boolean
    End Structure

    ''' <summary>
    ''' Fills GL from the ini file. Values come back through frmEdit.FennoVik.GetIni with the
    ''' default given as its third argument, and they are converted implicitly to each field's type.
    ''' </summary>
    Public Sub GetIni()
        ' Must precede every GetIni call below, because those calls read from the file named here.
        frmEdit.FennoVik.IniFile = GL.RutaAppData & "WinEdit.ini"

        GL.DescriptorFile = frmEdit.FennoVik.GetIni("Cfg", "Descriptor", "")
        GL.DirOfLastAccessFile = frmEdit.FennoVik.GetIni("Cfg", "LastAccess", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        GL.LastBinNameSaved = frmEdit.FennoVik.GetIni("Cfg", "LastBinNameSaved", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        GL.LastDescompSaved = frmEdit.FennoVik.GetIni("Cfg", "LastDescompSaved", My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        ' Numeric and Boolean fields take the converted ini value. Text that cannot be converted
        ' to the field's type raises an exception, and this sub does not catch it.
        GL.COM.PuertoSerie = frmEdit.FennoVik.GetIni("Cfg", "PuertoSerie", 1)
        ' A remembered folder that no longer exists falls back to My Documents, so file dialogs
        ' never start in a missing directory.
        If IO.Directory.Exists(GL.DirOfLastAccessFile) = False Then
            GL.DirOfLastAccessFile = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End If
        GL.SizeOfFont = frmEdit.FennoVik.GetIni("Cfg", "FontSize", 10)  'Font Size
        ' A stored 0 loads as False and any other number as True, so both the -1 written by
        ' CInt(True) and a 1 read back work.
        GL.NoChkSintaxis = frmEdit.FennoVik.GetIni("Cfg", "NoChkSintaxis", 0)  'Forzar la salida sin chequear
        GL.NoTooltipHelp = frmEdit.FennoVik.GetIni("Cfg", "NoTooltipHelp", 0)  'MOstrar el ayudante flotante
        GL.IniciarMaximizado = frmEdit.FennoVik.GetIni("Cfg", "IniciarMaximizado", 0)  'Mostar el Iniciar maximizado
        ' The stored number is converted to the clsEnviaPrg.e_Canal enum without a range check.
        GL.COM.CanalPrg = frmEdit.FennoVik.GetIni("Cfg", "CanalProg", 0) 'Canal de programacion (Serial,Ethernet,etc)
        GL.COM.IP = frmEdit.FennoVik.GetIni("Cfg", "IP", "192.168.0.220") 'Dirección IP de puerto ethernet
        ' IpPort is a UShort, so a stored value outside 0 to 65535 raises an overflow during
        ' conversion.
        GL.COM.IpPort = frmEdit.FennoVik.GetIni("Cfg", "IpPort", 502) 'Puerto IP de puerto ethernet
        ' Nothing gives Date.MinValue, whose Ticks is 0, used as the default when no check has
        ' been recorded.
        Dim UdpCk As Date = Nothing
        Try
            Dim ldTk As Long
            ' SaveIni stores Ticks as text. FromBinary then reads that non-negative tick count
            ' with its top two bits clear, so it returns the same instant with Kind Unspecified.
            ldTk = frmEdit.FennoVik.GetIni("Cfg", "Update_LastCheck", UdpCk.Ticks)
            GL.Update_LastCheck = Date.FromBinary(ldTk)
        Catch ex As Exception
            Try
                Dim ldStr As String
                ' Reached when the stored text is not a whole number. The text is wrapped in # and
                ' converted with CDate.
                ldStr = frmEdit.FennoVik.GetIni("Cfg", "Update_LastCheck", UdpCk)
                ldStr = "#" & ldStr & "#"
                GL.Update_LastCheck = CDate(ldStr)
            Catch ex2 As Exception
                ' If both readings fail, only the message is printed, and GL.Update_LastCheck
                ' keeps whatever value it already had.
                Debug.Print(ex2.Message)
            End Try
        End Try
        GL.Update_CheckEneble = frmEdit.FennoVik.GetIni("Cfg", "Update_CheckEneble", 1) 'Check automaticos de updates habilitados
        GL.NoSplash = frmEdit.FennoVik.GetIni("Cfg", "NoSplash", 0) ' Permitir el Splash de inicio
        GL.UseIntHlpViewer = frmEdit.FennoVik.GetIni("Cfg", "UseIntHlpViewer", 1) ' Usa el visor de ayuda interno para los archivos de ayuda
        Dim sval() As String
        Dim s As FennoVikCLS = frmEdit.FennoVik
        Dim a As Integer
        Dim r As Integer
        Dim g As Integer
        Dim b As Integer

        ' Field 0 (alpha) is ignored and a is forced to 255, so every loaded colour is opaque.
        ' Example: "255,000,128,000" splits to {"255","000","128","000"}, which gives r=0, g=128,
        ' b=0. Fewer than four fields makes sval(3) raise an exception.
        sval = Split(s.GetIni("Cfg", "Fondo", "255,255,255,255"), ",")
        a = 255
        ' Val reads the leading number of a field and returns 0 when there is none, so "abc" loads
        ' as 0.
        r = Val(sval(1))
        g = Val(sval(2))
        b = Val(sval(3))
        ' Color.FromArgb raises an ArgumentException when a component is outside 0 to 255, e.g. a
        ' hand-edited "255,300,0,0".
        GL.Colores.Fondo = Color.FromArgb(a, r, g, b)

        sval = Split(s.GetIni("Cfg", "Frente", "255,000,000,000"), ",")
        a = 255
        ' The outer Val receives the Double from the inner one and returns the same number, so r
        ' ends up identical to a single Val call.
        r = Val(Val(sval(1)))
        g = Val(Val(sval(2)))
        b = Val(Val(sval(3)))
        GL.Colores.Frente = Color.FromArgb(a, r, g, b)

        sval = Split(s.GetIni("Cfg", "FondoNum", "255,192,192,192"), ",")
        a = 255
        r = Val(Val(sval(1)))
        g = Val(Val(sval(2)))
        b = Val(Val(sval(3)))
        GL.Colores.FondoNum = Color.FromArgb(a, r, g, b)

        sval = Split(s.GetIni("Cfg", "FrenteNum", "255,000,000,000"), ",")
        a = 255
        r = Val(Val(sval(1)))
        g = Val(Val(sval(2)))
        b = Val(Val(sval(3)))
        GL.Colores.FrenteNum = Color.FromArgb(a, r, g, b)

        sval = Split(s.GetIni("Cfg", "KeyWords", "255,000,000,160"), ",")
        a = 255
        r = Val(Val(sval(1)))
        g = Val(Val(sval(2)))
        b = Val(Val(sval(3)))
        GL.Colores.KeyWords = Color.FromArgb(a, r, g, b)

        sval = Split(s.GetIni("Cfg", "Coments", "255,000,128,000"), ",")
        a = 255
        r = Val(Val(sval(1)))
        g = Val(Val(sval(2)))
        b = Val(Val(sval(3)))
        GL.Colores.Coments = Color.FromArgb(a, r, g, b)

        sval = Split(s.GetIni("Cfg", "Errores", "255,255,000,000"), ",")
        a = 255
        r = Val(Val(sval(1)))
        g = Val(Val(sval(2)))
        b = Val(Val(sval(3)))
        GL.Colores.Errores = Color.FromArgb(a, r, g, b)

        sval = Split(s.GetIni("Cfg", "BookMark", "255,255,128,000"), ",")
        a = 255
        r = Val(Val(sval(1)))
        g = Val(Val(sval(2)))
        b = Val(Val(sval(3)))
        GL.Colores.BookMark = Color.FromArgb(a, r, g, b)

#Region "-- Colores del Diagrama de Escalera --"

        ' Ladder-diagram colours use the same four-field format and parsing as the editor colours
        ' above.
        sval = Split(s.GetIni("Cfg", "LDR_Cableado", "255,000,000,000"), ",")
        a = 255
        r = Val(Val(sval(1)))
        g = Val(Val(sval(2)))
        b = Val(Val(sval(3)))
        GL.Colores.LDR_Cableado = Color.FromArgb(a, r, g, b)

        sval = Split(s.GetIni("Cfg", "LDR_MntrOn", "255,000,255,000"), ",")
        a = 255
        r = Val(Val(sval(1)))
        g = Val(Val(sval(2)))
        b = Val(Val(sval(3)))
        GL.Colores.LDR_MntrOn = Color.FromArgb(a, r, g, b)

        sval = Split(s.GetIni("Cfg", "LDR_ColorTextVar", "255,000,000,255"), ",")
        a = 255
        r = Val(Val(sval(1)))
        g = Val(Val(sval(2)))
        b = Val(Val(sval(3)))
        GL.Colores.LDR_ColorTextVar = Color.FromArgb(a, r, g, b)

        sval = Split(s.GetIni("Cfg", "LDR_ColorNetName", "255,000,128,255"), ",")
        a = 255
        r = Val(Val(sval(1)))
        g = Val(Val(sval(2)))
        b = Val(Val(sval(3)))
        GL.Colores.LDR_ColorNetName = Color.FromArgb(a, r, g, b)

        sval = Split(s.GetIni("Cfg", "LDR_ColorNetDesc", "255,000,128,000"), ",")
        a = 255
        r = Val(Val(sval(1)))
        g = Val(Val(sval(2)))
        b = Val(Val(sval(3)))
        GL.Colores.LDR_ColorNetDesc = Color.FromArgb(a, r, g, b)

        sval = Split(s.GetIni("Cfg", "LDR_ColorObjPins", "255,128,000,000"), ",")
        a = 255
        r = Val(Val(sval(1)))
        g = Val(Val(sval(2)))
        b = Val(Val(sval(3)))
        GL.Colores.LDR_ColorObjPins = Color.FromArgb(a, r, g, b)

        sval = Split(s.GetIni("Cfg", "LDR_ColorSelection", "255,255,255,192"), ",")
        a = 255
        r = Val(Val(sval(1)))
        g = Val(Val(sval(2)))
        b = Val(Val(sval(3)))
        GL.Colores.LDR_ColorSelection = Color.FromArgb(a, r, g, b)

        sval = Split(s.GetIni("Cfg", "LDR_ColorHighlightNode", "255,255,000,000"), ",")
        a = 255
        r = Val(Val(sval(1)))
        g = Val(Val(sval(2)))
        b = Val(Val(sval(3)))
        GL.Colores.LDR_ColorHighlightNode = Color.FromArgb(a, r, g, b)

        sval = Split(s.GetIni("Cfg", "LDR_ColorVarMonr", "255,000,128,000"), ",")
        a = 255
        r = Val(Val(sval(1)))
        g = Val(Val(sval(2)))
        b = Val(Val(sval(3)))
        GL.Colores.LDR_ColorVarMonr = Color.FromArgb(a, r, g, b)

#End Region

        ' This clears only the local reference. frmEdit.FennoVik still holds the object.
        s = Nothing
        ' Prints the colour names to the debug output only. A colour built with FromArgb reports
        ' its hexadecimal ARGB value as its Name.
        With GL.Colores
            Debug.Print(.Fondo.Name)
            Debug.Print(.FondoNum.Name)
            Debug.Print(.Frente.Name)
            Debug.Print(.FrenteNum.Name)
            Debug.Print(.LDR_Cableado.Name)
            Debug.Print(.LDR_MntrOn.Name)
        End With

    End Sub
    ''' <summary>
    ''' Writes GL back to the ini file under the same keys that GetIni reads.
    ''' </summary>
    Public Sub SaveIni()

        ' Sets the target file before any PutIni, so the values go to GL.RutaAppData's
        ' WinEdit.ini.
        frmEdit.FennoVik.IniFile = GL.RutaAppData & "WinEdit.ini"

        frmEdit.FennoVik.PutIni("Cfg", "Descriptor", GL.DescriptorFile)
        frmEdit.FennoVik.PutIni("Cfg", "LastAccess", GL.DirOfLastAccessFile)
        frmEdit.FennoVik.PutIni("Cfg", "LastBinNameSaved", GL.LastBinNameSaved)
        frmEdit.FennoVik.PutIni("Cfg", "LastDescompSaved", GL.LastDescompSaved)
        frmEdit.FennoVik.PutIni("Cfg", "PuertoSerie", GL.COM.PuertoSerie)
        frmEdit.FennoVik.PutIni("Cfg", "FontSize", GL.SizeOfFont)  'Font Size
        ' CInt(True) is -1 in Visual Basic, so these flags are stored as -1 or 0. GetIni reads any
        ' non-zero number back as True.
        frmEdit.FennoVik.PutIni("Cfg", "NoChkSintaxis", CInt(GL.NoChkSintaxis))  'Forzar la salida sin chequear
        frmEdit.FennoVik.PutIni("Cfg", "NoTooltipHelp", CInt(GL.NoTooltipHelp))  'MOstrar el ayudante flotante
        ' The negation stores this flag as 1 or 0 rather than -1 or 0.
        frmEdit.FennoVik.PutIni("Cfg", "IniciarMaximizado", (-CInt(GL.IniciarMaximizado)).ToString)
        ' Reads the value just written back into GL, so the field holds what the file now
        ' contains.
        GL.IniciarMaximizado = frmEdit.FennoVik.GetIni("Cfg", "IniciarMaximizado", 0)

        frmEdit.FennoVik.PutIni("Cfg", "CanalProg", GL.COM.CanalPrg) 'Canal de programacion (Serial,Ethernet,etc)
        frmEdit.FennoVik.PutIni("Cfg", "IP", GL.COM.IP) 'Dirección IP de puerto ethernet
        frmEdit.FennoVik.PutIni("Cfg", "IpPort", GL.COM.IpPort) 'Puerto IP de puerto ethernet

        Dim UdpCk As Date = Nothing
        ' Stored as a plain tick count. GetIni turns it back into a Date with Date.FromBinary.
        frmEdit.FennoVik.PutIni("Cfg", "Update_LastCheck", GL.Update_LastCheck.Ticks.ToString) 'Ultimo check de updates
        frmEdit.FennoVik.PutIni("Cfg", "Update_CheckEneble", CInt(GL.Update_CheckEneble)) 'Check automaticos de updates habilitados
        frmEdit.FennoVik.PutIni("Cfg", "NoSplash", CInt(GL.NoSplash)) ' Permitir el Splash de inicio
        frmEdit.FennoVik.PutIni("Cfg", "UseIntHlpViewer", CInt(GL.UseIntHlpViewer)) ' Usa el visor de ayuda interno para los archivos de ayuda

        'CoLoRes Y dEmAs cOsAs

        With GL.Colores
            ' Each component is padded to three digits. An opaque colour with R=0, G=128, B=0
            ' becomes "255,000,128,000", the same shape GetIni splits and parses. Alpha is written
            ' here but ignored on load.
            frmEdit.FennoVik.PutIni("Cfg", "Fondo", .Fondo.A.ToString("000") & "," & .Fondo.R.ToString("000") & "," & .Fondo.G.ToString("000") & "," & .Fondo.B.ToString("000"))
            frmEdit.FennoVik.PutIni("Cfg", "Frente", .Frente.A.ToString("000") & "," & .Frente.R.ToString("000") & "," & .Frente.G.ToString("000") & "," & .Frente.B.ToString("000"))
            frmEdit.FennoVik.PutIni("Cfg", "FondoNum", .FondoNum.A.ToString("000") & "," & .FondoNum.R.ToString("000") & "," & .FondoNum.G.ToString("000") & "," & .FondoNum.B.ToString("000"))
            frmEdit.FennoVik.PutIni("Cfg", "FrenteNum", .FrenteNum.A.ToString("000") & "," & .FrenteNum.R.ToString("000") & "," & .FrenteNum.G.ToString("000") & "," & .FrenteNum.B.ToString("000"))

            frmEdit.FennoVik.PutIni("Cfg", "KeyWords", .KeyWords.A.ToString("000") & "," & .KeyWords.R.ToString("000") & "," & .KeyWords.G.ToString("000") & "," & .KeyWords.B.ToString("000"))
            frmEdit.FennoVik.PutIni("Cfg", "Coments", .Coments.A.ToString("000") & "," & .Coments.R.ToString("000") & "," & .Coments.G.ToString("000") & "," & .Coments.B.ToString("000"))
            frmEdit.FennoVik.PutIni("Cfg", "Errores", .Errores.A.ToString("000") & "," & .Errores.R.ToString("000") & "," & .Errores.G.ToString("000") & "," & .Errores.B.ToString("000"))
            frmEdit.FennoVik.PutIni("Cfg", "BookMark", .BookMark.A.ToString("000") & "," & .BookMark.R.ToString("000") & "," & .BookMark.G.ToString("000") & "," & .BookMark.B.ToString("000"))


            ' The inner With replaces the outer one for its block, so .A, .R, .G and .B here refer
            ' to this one colour.
            With GL.Colores.LDR_Cableado
                frmEdit.FennoVik.PutIni("Cfg", "LDR_Cableado", .A.ToString("000") & "," & .R.ToString("000") & "," & .G.ToString("000") & "," & .B.ToString("000"))
            End With
            With GL.Colores.LDR_MntrOn
                frmEdit.FennoVik.PutIni("Cfg", "LDR_MntrOn", .A.ToString("000") & "," & .R.ToString("000") & "," & .G.ToString("000") & "," & .B.ToString("000"))
            End With
            With GL.Colores.LDR_ColorTextVar
                frmEdit.FennoVik.PutIni("Cfg", "LDR_ColorTextVar", .A.ToString("000") & "," & .R.ToString("000") & "," & .G.ToString("000") & "," & .B.ToString("000"))
            End With
            With GL.Colores.LDR_ColorNetName
                frmEdit.FennoVik.PutIni("Cfg", "LDR_ColorNetName", .A.ToString("000") & "," & .R.ToString("000") & "," & .G.ToString("000") & "," & .B.ToString("000"))
            End With
            With GL.Colores.LDR_ColorNetDesc
                frmEdit.FennoVik.PutIni("Cfg", "LDR_ColorNetDesc", .A.ToString("000") & "," & .R.ToString("000") & "," & .G.ToString("000") & "," & .B.ToString("000"))
            End With
            With GL.Colores.LDR_ColorObjPins
                frmEdit.FennoVik.PutIni("Cfg", "LDR_ColorObjPins", .A.ToString("000") & "," & .R.ToString("000") & "," & .G.ToString("000") & "," & .B.ToString("000"))
            End With
            With GL.Colores.LDR_ColorSelection
                frmEdit.FennoVik.PutIni("Cfg", "LDR_ColorSelection", .A.ToString("000") & "," & .R.ToString("000") & "," & .G.ToString("000") & "," & .B.ToString("000"))
            End With
            With GL.Colores.LDR_ColorHighlightNode
                frmEdit.FennoVik.PutIni("Cfg", "LDR_ColorHighlightNode", .A.ToString("000") & "," & .R.ToString("000") & "," & .G.ToString("000") & "," & .B.ToString("000"))
            End With
            With GL.Colores.LDR_ColorVarMonr
                frmEdit.FennoVik.PutIni("Cfg", "LDR_ColorVarMonr", .A.ToString("000") & "," & .R.ToString("000") & "," & .G.ToString("000") & "," & .B.ToString("000"))
            End With
        End With

    End Sub

End Module
