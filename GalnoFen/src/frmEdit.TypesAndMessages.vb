' Declares frmEdit's enums, task record and delegate types, and handles its document context-menu
' items: zoom, symbols window, line spacing and project description. Two separate classes follow.
' clsDemora starts a one-shot timer on construction and exposes a flag that callers poll until it
' becomes True. frmeditLang keeps a key array and three parallel translation arrays (Spanish,
' English, Portuguese) and copies the chosen language into a dictionary on each SetCulture call.
' GetString then reads from that dictionary.
Imports System.Drawing
Imports System
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Array
Imports System.IO
Imports System.IO.Ports
Imports System.Text.Encoding

Imports Microsoft.Win32

Imports ClassUnion
Imports ClassPLC
Imports GalnoFen.ModBus

Partial Public Class frmEdit
    Inherits System.Windows.Forms.Form

#Region "Constantes Publicas"

    ''' <summary>
    ''' Query kinds have explicit values 0 to 4, so each value stays fixed if the members are
    ''' reordered.
    ''' </summary>
    Private Enum e_PLC_Q As Integer
        GetID = 0
        GetModel = 1
        GetBIOS = 2
        ToStop = 3
        ToRun = 4
    End Enum

    ''' <summary>
    ''' No values are given, so the members take 0 to 4 in declaration order (IsCod = 0, Config =
    ''' 4). Inserting a member above Config shifts every later value, including any that have been
    ''' stored as integers.
    ''' </summary>
    Public Enum e_MDI As Integer
        IsCod
        IsLdr
        IsTxt
        IsHlp
        Config 'a configuration window (no editing lists)
    End Enum

    ''' <summary>
    ''' Step counter from 0 (Ninguno) to 3 (Tres). s_Task.Stp holds it, so a task carries its own
    ''' progress.
    ''' </summary>
    Friend Enum e_Step As Integer
        Ninguno = 0
        Uno = 1
        Dos = 2
        Tres = 3
    End Enum

    ''' <summary>
    ''' Task identifiers have explicit values 0 to 19, so reordering the list does not change them.
    ''' A new task needs a number not already used.
    ''' </summary>
    Friend Enum e_Tasks As Integer
        Envia1soloclic = 0
        EnviarAlPLCToolStripMenuItem = 1
        EnviarEnUnSoloClicModoBroadcast = 2
        RecibirDelPLC = 3
        PasarAModoProgramar = 4
        InterrogarToolStripMenuItem = 5
        Interrogar_ID = 6
        Interrogar_Modelo = 7
        Interrogar_BIOS = 8
        CloseCOM = 9
        LeerRegistrador = 10
        RecibirEnUnSoloClick = 11
        MonitorDepuración = 12
        Detener_PLC = 13
        Detener_PLC2 = 14
        Detener_PLC3 = 15
        Detener_PLC4 = 16
        PLC_2_RUN = 17
        PLC_2_RUN2 = 18
        Send_1_clk = 19
    End Enum

    ''' <summary>
    ''' A task together with its current step and two 32-bit parameters. It is a Structure, so an
    ''' assignment copies all four fields. Changing Stp on a copy leaves the original unchanged.
    ''' </summary>
    Friend Structure s_Task
        Public Task As e_Tasks
        Public Stp As e_Step
        ''' <summary>
        ''' Param1 and Param2 use the ClassUnion U32 type as it stands. Their meaning depends on
        ''' which Task is set.
        ''' </summary>
        Public Param1 As Union.U32
        Public Param2 As Union.U32
    End Structure

#End Region

#Region "Delegados"

    ''' <summary>
    ''' These delegate types fix the signatures a method must match before it can be wrapped and
    ''' invoked through them, for example taking a grid string with a U64 value and two indexes, a
    ''' Short or Byte array, a received program with its file name and path, a Color, or a Cursor.
    ''' </summary>
    Private Delegate Sub Dato2GridDlg(ByVal S As String, ByVal V As Union.U64, ByVal Mi As Integer, ByVal i As Integer)
    Private Delegate Sub DelArray(ByVal Data() As Short)
    Private Delegate Sub DelArrayB(ByVal Data() As Byte)
    ''' <summary>
    ''' E_FBajada is the only delegate declared Public, so it can be used outside frmEdit. All the
    ''' others are Private to the form.
    ''' </summary>
    Public Delegate Sub E_FBajada(ByVal Recibido() As Byte, ByVal FileName As String, ByVal FilePath As String)
    Private Delegate Sub InvokeMe()
    Private Delegate Sub RecibidoBinInter(ByVal Prg() As Byte)
    Private Delegate Sub ddCom_BackColor(ByVal Co As System.Drawing.Color)
    Private Delegate Sub dlg_Cursor(ByVal Cu As System.Windows.Forms.Cursor)

#End Region

#Region "MenuPopup"

    ''' <summary>
    ''' Each click divides the zoom of the document on the current tab by 1.1. From 2.0 it goes to
    ''' about 1.818, and from 1.0 to about 0.909. Repeated clicks shrink it geometrically.
    ''' </summary>
    Private Sub mnDocZoom10down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocZoom10down.Click
        ' Does nothing when there is no document at the selected tab index, so no zoom is set on a
        ' missing document.
        If IsNothing(AC.Doc1(AC.CurrTabSel)) Then Exit Sub
        AC.Doc1(AC.CurrTabSel).ZoomFactor = AC.Doc1(AC.CurrTabSel).ZoomFactor / 1.1
    End Sub

    ''' <summary>
    ''' Creates a new symbols window on every click, so several can be open at once.
    ''' </summary>
    Private Sub mnDocSymbol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocSymbol.Click
        Dim fs As New FormSimbolos
        ' AllowExit is set before the window is shown, so it is already in place when the window
        ' opens.
        fs.AllowExit = True
        ' Show(Me) opens the window modelessly as an owned window of this form. It stays above the
        ' form and closes with it, while the editor stays usable.
        fs.Show(Me)
    End Sub

    ''' <summary>
    ''' Clears the double-spacing item only when single spacing ends up checked. Unchecking single
    ''' does not check double, so both items can end up unchecked.
    ''' </summary>
    Private Sub mnDocLineSingle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocLineSingle.Click
        If mnDocLineSingle.Checked Then mnDocLineDouble.Checked = False
    End Sub

    ''' <summary>
    ''' The mirror of the single-spacing handler. Checking double clears single, and unchecking
    ''' double leaves single unchanged.
    ''' </summary>
    Private Sub mnDocLineDouble_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocLineDouble.Click
        If mnDocLineDouble.Checked Then mnDocLineSingle.Checked = False
    End Sub


    ''' <summary>
    ''' Shows the project description in a general file viewer. Controls meant for file viewing
    ''' (refresh, always-see, transparency) are hidden, and the accept button is shown.
    ''' </summary>
    Private Sub mnDescripciónPrj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDescripciónPrj.Click
        ' Without a value in AC there is no project description to show, so the handler exits
        ' before creating the viewer.
        If IsNothing(AC) Then Exit Sub
        Dim fvf As New FormViewFile
        fvf.cmdAceptarTE.Visible = True
        fvf.cmdRefreshFile.Visible = False
        fvf.chkEverSee.Visible = False
        fvf.tbTransp.Visible = False
        fvf.TextEditor1.Text = AC.Prj.Description
        fvf.Icon = My.Resources.Text
        fvf.Text = "Desc."
        fvf.Show()
        ' ReadOnly is cleared only after Show, so the text becomes editable once the window is
        ' displayed. This handler does not read the edited text back into AC.Prj.Description.
        fvf.TextEditor1.Document.ReadOnly = False
    End Sub
#End Region

End Class
''' <summary>
''' A polled delay: create it with a time in milliseconds, then check Elapsed until it is True.
''' Nothing waits or blocks here.
''' </summary>
Public Class clsDemora
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread, so the flag is written from a
    ''' thread other than the caller's.
    ''' </summary>
    Private WithEvents tmr As System.Timers.Timer

    ''' <summary>
    ''' Starts False and is set only by the timer handler. Nothing sets it back, so a finished delay
    ''' stays finished.
    ''' </summary>
    Private _Elapsed As Boolean = False

    ''' <summary>
    ''' The timer starts immediately, so the delay is counted from construction. For example, New
    ''' clsDemora(500) makes Elapsed True about 500 ms later. The Timer constructor throws
    ''' ArgumentException for an interval of zero or less.
    ''' </summary>
    Public Sub New(ByVal T As Double)
        tmr = New System.Timers.Timer(T)
        ' With AutoReset False the timer fires only once, which gives a single delay rather than a
        ' repeating tick.
        tmr.AutoReset = False
        tmr.Start()
    End Sub


    ''' <summary>
    ''' Read-only, so callers can only watch the delay finish. A new delay needs a new instance.
    ''' </summary>
    Public ReadOnly Property Elapsed As Boolean
        Get
            Return _Elapsed
        End Get
    End Property

    ''' <summary>
    ''' Stops and releases the timer. If this runs before the interval ends, Elapsed stays False for
    ''' good.
    ''' </summary>
    Public Sub Dispose()
        tmr.Stop()
        tmr.Dispose()
        Me.Finalize()
    End Sub

    ''' <summary>
    ''' Runs once, when the single interval ends, and only marks the delay as finished.
    ''' </summary>
    Private Sub tmr_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmr.Elapsed
        _Elapsed = True
    End Sub

End Class


''' <summary>
''' Translates message keys into text for the selected culture. Arr0 holds the keys, and Arr1
''' (Spanish), Arr2 (English) and Arr3 (Portuguese) hold the texts at the same index. To add a
''' message, add its key to Arr0 and a text at the matching position in all three text arrays. If a
''' text array is shorter than Arr0, SetCulture throws IndexOutOfRangeException. Placeholders such
''' as {0} and {1} are left for callers to fill.
''' </summary>
Public Class frmeditLang
    ' =====================================================================
    ' SPA
    ' =====================================================================

    Private Arr0() As String = {
        "vb_Falta_crear_proyecto",
        "vb_modoRunEnviado",
        "vb_NecesidadCrearProyecto",
        "vb_El_proyecto_no_es_nuevo",
        "vb_compilandoDotDot",
        "vb_enviandoPrograma",
        "vb_esperandoRespuesta",
        "vb_noPrograma",
        "vb_depuracion",
        "vb_modelos",
        "vb_caducaEl",
        "vb_tamanoMaximoProg",
        "vb_noSeSalvoX",
        "vb_noModificaciones",
        "vb_glosarioEntero",
        "vb_noEstaCompilado",
        "vb_binariosRecuperados",
        "vb_modeloPLC",
        "vb_glosarioConstantes",
        "vb_noHayCompilar",
        "vb_creadaEl",
        "vb_compilador",
        "vb_noHallaArchivo",
        "vb_glosarioLargo",
        "vb_filterLicencia",
        "vb_MaxTrig",
        "vb_importarLicencia",
        "vb_btnComenzar",
        "vb_No",
        "vb_noExiste",
        "vb_seleccioneLinea",
        "vb_permisoRecuperaContra",
        "vb_permisoRecuperar",
        "vb_version",
        "vb_Si",
        "vb_nombre",
        "vb_ladderNoSoporta",
        "vb_versionCompilador",
        "vb_variantes",
        "vb_ROMnoSoporta",
        "vb_descripcion",
        "vb_tiposPLC",
        "vb_noHayPrograma",
        "vb_noInstrucciones",
        "vb_binarioExtraidoPLC",
        "vb_glosarioFlotante",
        "vb_Enviado",
        "vb_acercaLicencia",
        "vb_buscarReemplazar",
        "vb_glosario",
        "vb_noSeSalvo",
        "vb_licenciaAsignada",
        "vb_tiposPLCs",
        "vb_No_hay_programa_ni_PLC",
        "vb_Falla_envío",
        "vb_project_into",
        "vb_se_nec_proy",
        "vb_car_env",
        "vb_id_obtdo",
        "vb_nid",
        "vb_cmd_snd",
        "vb_exists",
        "vb_repl",
        "vb_no_recono",
        "vb_no_modelo",
        "vb_no_ROM",
        "vb_env_cualq",
        "vb_Esperando_del_PLC",
        "vb_Esperando_recibir",
        "vb_Debe_compilar",
        "vb_No_compilado",
        "vb_Err_Reporte",
        "vb_Falla_al_guardar",
        "vb_rec_bytes",
        "vb_salvar_bin",
        "vb_Proy_salv",
        "vb_El_archivo_no",
        "vb_No_existe_un_puerto",
        "vb:No_se_puede_usar",
        "vb_Listo_p_Descompilar",
        "vb_no_se_puede",
        "vb_no_hay_plc",
        "vb_no_hay_bios",
        "vb_ver_actualizar",
        "vb_caducaEla",
        "vb_NoHayCOMs",
        "vb_mon_reiniciado"
    }

    ''' <summary>
    ''' Spanish texts, matched to Arr0 keys by position. For example, Arr0(4) "vb_compilandoDotDot"
    ''' maps to Arr1(4) "Compilando...".
    ''' </summary>
    Private Arr1() As String = {
        "Falta crear proyecto.",
        "Pasado a modo ejecución: verifique estado",
        "¿Quiere reemplazar el proyecto actual con el recibido? (SI)" & vbCrLf & "Sino (NO) cree un proyecto nuevo y comience la recepción del programa otra vez.",
        "El proyecto no es nuevo o fue salvado. ¿Quiere reemplazarlo con el recibido del PLC?",
        "Compilando...",
        "Enviando programa: espere...",
        "{0} bytes enviados: esperando respuesta ...",
        "No hay ningún programa",
        "No hay archivo de depuración",
        "Modelo - Número",
        "Caduca el: {0}{1}",
        "Tamaño máx. programa:  {0}  bytes",
        "(X) No se ha salvado el proyecto!",
        "(i) No hay cambios para guardar",
        "Int = Entero 16 bit",
        "/!\ No está compilado: ambos programas deben ser iguales",
        "Binarios recuperados (* .bin) | * .bin|Compilados (*.obj)|*.obj|Todos (*.*)|*.*",
        "Modelo PLC:  {0}",
        "C8, C16, C32 y Cf = Constantes de 8, 16, 32 bit y punto flotante",
        "No hay que compilar",
        "Creada el: {0}{1}",
        "Compilador",
        "/!\ No se halla el archivo",
        "Lng = Largo 32 bit",
        "Licencias (*.lic)|*.lic",
        "Máx. F_TRIG o R_TRIG:  {0}",
        "Importar licencia",
        "Comenzar",
        "No",
        "No existe",
        "/!\ Debe seleccionar una línea del programa para depurar",
        "Permiso para recuperar contraseña: Si",
        "Permiso de recuperar programa:",
        "Versión  {0}",
        "Si",
        "Nombre: ",
        "/!\ Ladder todavía no compatible",
        "Versión compilador  {0}",
        "Variantes:",
        "/!\ Esta versión de BIOS no soporta depuración",
        "Descripción: ",
        "Tipos de PLC",
        "No hay ningún programa",
        "No hay instrucciones",
        "Binario del PLC",
        "Sng = punto flotante de precisión simple",
        "Enviado",
        "Acerca de la licencia",
        "Buscar y reemplazar",
        "--- Glosario: ---",
        "No se salvó el proyecto!",
        "Licencia asignada a:  {0}{1}",
        "Tipos de PLC, existentes y futuros",
        "No hay programa ni PLC",
        "Falla envío",
        "(i) el proyecto {0} está en {1}",
        "Se necesita un proyecto para usar su configuración",
        "Cargar y enviar",
        "ID obtenido del archivo. Puede cambiarlo antes de enviar. Los valores van de 1 a 255",
        "Número de ID",
        "Comando modo Programación enviado. Verifique estado",
        "El archivo {0}  ya existe: ¿quiere reemplazarlo?",
        "¿Reemplazar?",
        "no se puede reconocer",
        "No hay un modelo  {0}",
        "No hay un BIOS {0}",
        "¿Seguro quiere enviar para cualquier PLC? {0}{1} ¡Asegúrese de que halla un solo PLC conectado!""",
        "Esperando del PLC: aguarde...",
        "Esperando recibir del PLC..",
        "Debe compilar para generar reporte.",
        "No compilado",
        "Error al crear reporte {0}{1}",
        "Falla al guardar",
        "...recibidos  {0}  bytes.",
        "...salvar binario.",
        "(i) Proyecto  {0}  salvado en  {1}",
        "El archivo {0} no se halla en{1}{2}",
        "No existe un puerto '{0}'. Seleccione otro",
        "No se puede usar el puerto '{0}'. Seleccione otro",
        "(n) Listo para descompilar: use un proyecto nuevo para esto.",
        "No se puede crear el proyecto",
        "No se halla el modelo de PLC {0}",
        "No se halla el BIOS {0} correspondiente al modelo {1}",
        "Verifique si hay una actualización para este software",
        "Caduca en: {0}{1}",
        "No hay puertos serie",
        "Monitor: sin respuesta, canal reiniciado ({0})"
    }


    ' =====================================================================
    ' ENG
    ' =====================================================================

    Private Arr2() As String = {
        "Necessary to create the project.",
        "Past execution mode: check status",
        "Do you want to replace the current project with the one received? (YES)" & vbCrLf & "If not, create a new project and start receiving the program again.",
        "The project is not new or was saved. Do you want to replace it with that received the PLC?",
        "Compiling ...",
        "Sending Program: Wait ...",
        "{0} bytes sent: awaiting response ...",
        "No program",
        "No trace file.",
        "Model - Number",
        "Expires at: {0}{1}",
        "Max. program: {0} bytes",
        "(X) Not saved the project!",
        "(i) No changes to save",
        "Int = integer 16 bit.",
        "/!\ Is not compiled: both programs must be equal",
        "Recovered binary (* .bin) | * .bin|Compiled (*.obj)|*.obj|All (*.*)|*.*",
        "Model PLC: {0}",
        "C8, C16, C32 y Cf = Constantes de 8, 16, 32 bit y punto flotante",
        "Not to compile",
        "Created: {0}{1}",
        "Compilador",
        "/!\ Do not the file is",
        "Lng = Largo 32 bit",
        "Licencias (*.lic)|*.lic",
        "Máx. F_TRIG o R_TRIG:  {0}",
        "Import license.",
        "Start",
        "No",
        "It does not exist",
        "/!\ You must select a line of the program for debugging",
        "Permission to retrieve password: ",
        "Recover permit program: ",
        "Versión  {0}",
        "Yes",
        "Name: ",
        "/!\ Ladder still not supported",
        "Compiler version {0}",
        "Variantes: ",
        "/!\ This version does not support debugging BIOS",
        "Descripción: ",
        "Tipos de PLC",
        "No program",
        "No instructions",
        "Extracted binary PLC",
        "Sng = single-precision floating point",
        "Sent",
        "Acerca de la licencia",
        "Find and Replace",
        "--- Glossary: ---",
        "Has not saved the project!",
        "Licencia asignada a:  {0}{1}",
        "PLC types, existing and future",
        "There is no program or PLC",
        "Fails sending",
        "(i) the project {0} is in {1}",
        "You need a project to use your configuration",
        "Load and send",
        "ID retrieved from the file. You can change it before sending. Values range from 1 to 255",
        "Number of ID",
        "Command submitted programming mode. Check state",
        "The file {0} already exists: do you want to replace it?",
        "Replace?",
        "It can be not recognized",
        "There's no model {0}",
        "There is no BIOS {0}",
        "Are you sure you want to send to any PLC? {0}{1} Make sure it finds one PLC connected! """,
        "Waiting for PLC: wait...",
        "Awaiting receive of the PLC...",
        "You must compile to generate report.",
        "No compiled",
        "Error to the create report {0}{1}",
        "Failure to the save",
        "...received {0} bytes.",
        "...save binary.",
        "(i) project {0} saved in {1}",
        "File {0} was not found in {1}{2}",
        "There is no a port '{0}'. Select another.",
        "The port '{0}' cannot be used. Select another",
        "(n) Ready to decompile: use a new project for this.",
        "Can not create the project",
        "The PLC model {0} is not found",
        "Can not find BIOS {0} corresponding to model {1}",
        "Check if there is an update for this software",
        "Expires in: {0}{1}",
        "No serial ports",
        "Monitor: no answer, channel reset ({0})"
    }


    ' =====================================================================
    ' POR
    ' =====================================================================

    Private Arr3() As String = {
        "Necessário para criar o projeto.",
        "Modo de execução passado: verificar o estado",
        "Você quer substituir o projeto atual pelo recebido? (Sim)" & vbCrLf & "Caso contrário, crie um novo projeto e comece a receber o programa novamente.",
        "O projeto não é novo ou foi salvo. Você quer substituí-lo por que recebeu o PLC?",
        "Compilando...",
        "Programa de envio: aguarde ...",
        "{0} bytes enviados: aguardando resposta ...",
        "Nenhum programa",
        "No arquivo de rastreamento",
        "Modelo - Número.",
        "Expira em: {0}{1}",
        "Max. Programa: {0} bytes",
        "(X) Não salvou o projeto!",
        "(i) Não há alterações para salvar",
        "Int = inteiro de 16 bits.",
        "/!\ Não é compilado: ambos os programas devem ser iguais",
        "Recuperado binário (* .bin) | * .bin|Compilado (*.obj)|*.obj|Todos  (*.*)|*.*",
        "Modelo PLC:  {0}",
        "C8, C16, C32 y Cf = Constantes de 8, 16, 32 bit y punto flotante",
        "Não é para compilar",
        "Criado: {0}{1}",
        "Compilador",
        "/!\ File não encontrado",
        "Lng = Largo 32 bit",
        "Licencias (*.lic)|*.lic",
        "Máx. F_TRIG o R_TRIG:  {0}",
        "Importar licença",
        "Comece",
        "Não",
        "No existe",
        "/!\ É necessário selecionar uma linha para depurar o programa",
        "Permissão para recuperar a senha: Se",
        "Recuperar programa de permissão:",
        "Versión  {0}",
        "Sim",
        "Nome : ",
        "/!\ Escada ainda compatível",
        "Compiler versão {0}",
        "Variantes:",
        "/!\ Esta versão não suporta a depuração BIOS",
        "Descrição: ",
        "Tipos de PLC",
        "Nenhum programa",
        "Nenhuma instrução",
        "Binary PLC",
        "SNG = precisão simples de ponto flutuante",
        "Enviei",
        "Sobre a licença",
        "Localizar e substituir",
        "--- Glossário: ---",
        "O projeto não é salvo1",
        "Licença atribuído a {0}{1}",
        "Tipos PLC, actual ou futura.",
        "Não há nenhum programa ou PLC",
        "Falha de envio",
        "(i) é de o projeto {0} em {1}",
        "Você precisa de um projeto para usar a sua configuração",
        "Carregar e enviar",
        "ID obtida do arquivo. Você pode alterar isso antes de enviar. Intervalo de valores de 1 a 255",
        "Número de ID",
        "Comando enviado o modo de programação. Verificar estado",
        "O arquivo {0} já existe: você quer substituí-lo?",
        "Substituir?",
        "Pode não ser reconhecido",
        "Não há nenhum modelo {0}",
        "Não há BIOS {0}",
        "Tem certeza de que deseja enviar a qualquer PLC? {0}{1} Certifique-se de que encontre uma PLC contacto! """,
        "À espera do PLC: esperar...",
        "Na esperança de receber o PLC...",
        "Deve compilar para gerar o relatório.",
        "Não compilado",
        "Erro ao criar relatório {0}{1}",
        "Falha no armazenamento de",
        "... recebeu {0} bytes.",
        "...salve o binário.",
        "(i) o projeto {0} salvo em {1}",
        "Não foi encontrado para o arquivo {0} em {1}{2}",
        "Não há um porto '{0}'. Selecione outro",
        "A porta '{0}' não pode ser usado. Selecione outro",
        "(n) Pronto para descompilar: use um novo projeto para isso.",
        "Não é possível criar o projeto",
        "O modelo do CP {0} não foi encontrado",
        "Não é possível encontrar o BIOS {0} correspondente ao modelo {1}",
        "Verifique se há uma atualização para este software",
        "Expira em: {0}{1}",
        "Sem portas seriais",
        "Monitor: sem resposta, canal reiniciado ({0})"
    }

    ''' <summary>
    ''' Rebuilt from scratch by each SetCulture call, so messages from an earlier culture never
    ''' remain. The constructor always fills it, so GetString never sees it as Nothing.
    ''' </summary>
    Private MsgDict As Dictionary(Of String, String)

    ''' <summary>
    ''' Without an argument the culture is "en-US", which loads the English texts from Arr2.
    ''' </summary>
    Sub New(Optional CultureName As String = "en-US")
        SetCulture(CultureName)
    End Sub

    ''' <summary>
    ''' Picks one text array by culture name and pairs it with the keys in Arr0, index by index.
    ''' </summary>
    Public Sub SetCulture(CultureName As String)
        ' A new dictionary is made before filling, because filling the old one would add keys that
        ' already exist. Dictionary.Add throws ArgumentException on a duplicate key, so every key
        ' in Arr0 must stay unique.
        MsgDict = New Dictionary(Of String, String)
        Dim I As Integer
        ' Only the culture names listed in the cases are recognised. Any other name, such as
        ' "fr-FR", falls to Case Else.
        Select Case CultureName
            Case "es-AR", "es-ES", "es-BO", "es-CL", "es-CO", "es-CR", "es-DO", "es-EC",
                "es-GT", "es-HN", "es-MX", "es-NI", "es-PA", "es-PE", "es-PR",
                "es-PY", "es-SV", "es-UY", "es-VE"
                ' Every listed Spanish variant loads the same Spanish texts, so "es-MX" and
                ' "es-ES" give identical messages.
                CultureName = "es-AR"
                ' Loops from 0 to Arr0.Length - 1, so the key array sets how many entries are read
                ' from the text array.
                For I = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(I), Arr1(I))
                Next
            ' The English variants all load Arr2. This is also the set that the default
            ' constructor argument "en-US" falls into.
            Case "en-US", "en-UK", "en-AU", "en-BZ", "en-CA", "en-CB", "en-GB",
                "en-IE", "en-JM", "en-NZ", "en-PH", "en-TT", "en-ZA", "en-ZW"
                CultureName = "en-US"
                For I = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(I), Arr2(I))
                Next
            ' Both Portuguese names load Arr3.
            Case "pt-BR", "pt-PT"
                CultureName = "pt-PT"
                For I = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(I), Arr3(I))
                Next
            ' An unlisted culture loads Arr1, the Spanish texts, under the same keys.
            Case Else 'por defecto es_ES
                CultureName = "en-US"
                For I = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(I), Arr1(I))
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Looks up the text for a key in the current culture.
    ''' </summary>
    Public Function GetString(Key As String) As String
        Dim msg As String = ""
        ' TryGetValue avoids an exception for an unknown key. A key of Nothing still throws
        ' ArgumentNullException from the dictionary.
        If MsgDict.TryGetValue(Key, msg) Then Return msg
        ' Unknown keys give an empty string rather than an error. A key that is misspelled or
        ' missing from Arr0 therefore shows up as blank text.
        Return ""
    End Function
End Class
