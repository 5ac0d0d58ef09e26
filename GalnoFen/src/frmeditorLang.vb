' Provides the translated user-interface messages for the program, in Spanish, English or
' Portuguese. Four parallel arrays hold the data. One array holds the message keys and the other
' three hold the texts in each language, matched by position. SetCulture picks one text array from
' a culture name and loads it into a dictionary keyed by those names. GetString then looks up that
' dictionary. The constructor calls SetCulture, so the dictionary is filled before any lookup; a
' later SetCulture call swaps the whole language at once.
Imports System.Collections.Generic

''' <summary>
''' Despite the form-style name, the class shown here is a plain message table. Create it with a
''' culture name, or with none to get English, and read texts through GetString.
''' </summary>
Public Class frmeditorLang

    Dim Arr0() As String = {"vb_addTabCOMdLPTerror", "vb_addTabCOMxdLPTxerror", "vb_addTabEspaciosError", "vb_addTabInstruccionError", "vb_addTabInstrucciones" _
, "vb_addTabMessage", "vb_addTabNombreExiste", "vb_addTabTextoError", "vb_addTabTitle", "vb_area", "vb_areaMemoria", "vb_areaMemoria2", "vb_compArchTemporales" _
, "vb_ContrasenaMala", "vb_debeSerArgumento", "vb_dirModbusE", "vb_eliminarPregunta", "vb_ElProgramaHaSidoModificado", "vb_equRemovido", "vb_existeUn", "vb_exportarEqus", "vb_falloSalvo", "vb_faltaArchivoMain" _
, "vb_formato", "vb_guardoPrograma", "vb_importarEQUs", "vb_infomacionProyecto", "vb_instruccionNoEncontrada", "vb_menu", "vb_noDebeSerNumero", "vb_noDebeTabular", "vb_noDebeTenerComentarios" _
, "vb_noDebeTenerEspacios", "vb_noDebeTenerPuntos", "vb_noDireccion", "vb_noEncuentraRom", "vb_noEspacios", "vb_noEspecificaNombre", "vb_noHallado", "vb_noHayLugar" _
, "vb_noPuedeGuardar", "vb_noReconoce", "vb_noRomSelecta", "vb_noSeHallaLinea", "vb_noSePudoCrear", "vb_noSePuedeUtilizar", "vb_numEntero" _
, "vb_ruta", "vb_salvarModificado", "vb_seguroEliminar", "vb_seleccioneBit", "vb_subrutinas", "vb_tipo", "vb_tipoCPU", "vb_totalConstantes" _
, "vb_totalContadores", "vb_totalEntradas", "vb_totalEntradasAnalog", "vb_totalEstados", "vb_totalMemRetentiva", "vb_totalSalidas" _
, "vb_totalSalidasAnalog", "vb_totalTimers", "vb_totalVariables", "vb_variableExiste", "vb_variablesAnadidas", "vb_varianteDe" _
, "vb_verROM", "vb_yaExiste", "vb_yaExisteEQU", "_msg_hll_busq", "_msg_Res_busq", "vb_NoUsarInstComoNombre", "vb_OldLdrVer", "vb_no_se_carpeta" _
, "vb_Falta_crear_proyecto", "vb_modoRunEnviado", "vb_NecesidadCrearProyecto", "vb_El_proyecto_no_es_nuevo", "vb_acercaLicencia", "vb_binarioExtraidoPLC", "vb_binariosRecuperados", "vb_btnComenzar" _
, "vb_buscarReemplazar", "vb_caducaEl", "vb_compilador", "vb_compilandoDotDot", "vb_creadaEl", "vb_depuracion", "vb_descripcion", "vb_Enviado" _
, "vb_enviandoPrograma", "vb_esperandoRespuesta", "vb_filterLicencia", "vb_glosario", "vb_glosarioConstantes", "vb_glosarioEntero", "vb_glosarioFlotante", "vb_glosarioLargo" _
, "vb_importarLicencia", "vb_ladderNoSoporta", "vb_licenciaAsignada", "vb_MaxTrig", "vb_modeloPLC", "vb_modelos", "vb_No", "vb_noEstaCompilado" _
, "vb_noExiste", "vb_noHallaArchivo", "vb_noHayCompilar", "vb_noHayPrograma", "vb_noInstrucciones", "vb_nombre", "vb_noModificaciones", "vb_noPrograma" _
, "vb_noSeSalvo", "vb_noSeSalvoX", "vb_permisoRecuperaContra", "vb_permisoRecuperar", "vb_ROMnoSoporta", "vb_seleccioneLinea", "vb_Si" _
, "vb_tamanoMaximoProg", "vb_tiposPLC", "vb_tiposPLCs", "vb_variantes", "vb_version", "vb_versionCompilador", "vb_dirMemE", "vb_project_newf" _
}

    ''' <summary>
    ''' These are the Spanish texts, used for every Spanish culture listed in SetCulture.
    ''' Placeholders such as {0} and {1} are left for the caller to fill, for example with
    ''' String.Format, because GetString returns the raw text. The "&amp;lt;" and "&amp;gt;"
    ''' sequences and the vbCrLf breaks are part of the returned string, exactly as written.
    ''' </summary>
    Dim Arr1() As String = {
"Los nombres COM y LPT están prohibidos" _
, "Los nombres COMx y LPTx están prohibidos" _
, "El nombre no puede tener espacios en blanco o caracteres de puntuación o un número.{0} Elija otro nombre" _
, "No se permite usar una instrucción como nombre ({0})" _
, "Instrucciones" _
, "Nombre de la pestaña/subrutina: para invocarla use la instrucción correspondiente seguida del nombre asignado." _
, "Ya existe {0}. Elija otro nombre" _
, "No se permite usar '{0}' como nombre." _
, "Nueva pestaña/subrutina" _
, ", área = " _
, "/!\ Dirección excede el área de memoria ({0} variables)" _
, "/!\ Dirección excede por tamaño el área de memoria ({0} variables)" _
, "-- Archivos temporales --" _
, "La contraseña debe estar entre 1 y 65535" _
, "Debe ser un solo argumento" _
, "Dirección  Modbus =" _
, "¿Eliminar?" _
, "El programa ha sido modificado" _
, "EQU removido" _
, "Ya existe un {0}" _
, "Exportar EQUs" _
, "Falló salvado archivo {0}: /n {1}" _
, "Falta el archivo 'main' del proyecto" _
, "Formato =" _
, "¿Guardó el programa antes de importar?" _
, "Importar EQUs" _
, "Información proyecto" _
, "No se halla la instrucción {0}" _
, "Menú:" _
, "No debe ser un número" _
, "No debe tener tabulaciones" _
, "No debe tener comentarios" _
, "No debe tener espacios" _
, "No debe tener puntos" _
, "Falta dirección" _
, "No se halla el BIOS &lt;{0}&gt; para este el '{1}'" _
, "El nombre debe comenzar con una letra y no debe tener espacios" _
, "No se ha especificado un nombre" _
, "No Hallado" _
, "No hay lugar para añadir" _
, "No se pudo crear '{0}' El proyecto no fue guardado!" _
, "No se reconoce el modelo de PLC '{0}'" _
, "No hay Modelo y/o BIOS selecta" _
, "/!\ No se halla la línea {0} en la solapa {1} en el archivo &lt;cmpl.dbg&gt;" _
, "No se pudo crear '{0}'. El proyecto no fue guardado!" _
, "No es nombre que se pueda usar" _
, "La dirección debe ser un número entero" _
, "Ruta: " _
, "¿Salvar Modificado?" _
, "¿Seguro quiere eliminar {0}?" _
, "Para bit seleccione un ítem de la lista de la derecha" _
, "Subrutinas:" _
, "; Tipo = " _
, "Tipo CPU = " _
, "Total constantes = " _
, "Total contadores = " _
, "Total entradas = " _
, "Total entradas analógicas = " _
, "Total estados = " _
, "Total mem. retención = " _
, "Total salidas = " _
, "Total salidas analógicas = " _
, "Total temporizadores = " _
, "Total variables = " _
, "La variable ya existe y no fue añadida" _
, "variables añadidas -----------------" _
, "Variantes de {0}" _
, "Versión BIOS = " _
, "(X) {0} ya existe" _
, "Ya existe '{0}' entre las variables. Elija otro nombre" _
, "Total: {0}" _
, "Resultado" _
, "No se permite usar el nombre de una instrucción como nombre o etiqueta." _
, "Este proyecto está hecho con una versión distinta de Ladder, y no se puede convertir." _
, "No se puede crear la carpeta: " _
, "Falta crear proyecto." _
, "Pasado a modo ejecución: verifique estado" _
, "Para recibir el programa desde el PLC debe crear un proyecto nuevo." & vbCrLf & "Si no sabe la versión de ROM puede ajustarla interrogando al PLC." & vbCrLf & "Todo se guardará automáticamente una vez que se halla recibido." _
, "El proyecto no es nuevo o fue salvado. ¿Quiere reemplazarlo con el recibido del PLC?" _
, "Acerca de la licencia" _
, "Binario del PLC" _
, "Binarios recuperados (* .bin) | * .bin" _
, "Comenzar" _
, "Buscar y reemplazar" _
, "Caduca el: {0}{1}" _
, "Compilador" _
, "Compilando..." _
, "Creada el: {0}{1}" _
, "No hay archivo de depuración" _
, "Descripción: " _
, "Enviado" _
, "Enviando programa: espere..." _
, "{0} bytes enviados: esperando respuesta ..." _
, "Licencias (*.lic)|*.lic" _
, "--- Glosario: ---" _
, "C8, C16, C32 y Cf = Constantes de 8, 16, 32 bit y punto flotante" _
, "Int = Entero 16 bit" _
, "Sng = punto flotante de precisión simple" _
, "Lng = Largo 32 bit" _
, "Importar licencia" _
, "/!\ Ladder todavía no compatible" _
, "Licencia asignada a:  {0}{1}" _
, "Máx. F_TRIG o R_TRIG:  {0}" _
, "Modelo PLC:  {0}" _
, "Modelo - Número" _
, "No" _
, "/!\ No está compilado: ambos programas deben ser iguales" _
, "No existe" _
, "/!\ No se halla el archivo" _
, "No hay que compilar" _
, "No hay ningún programa" _
, "No hay instrucciones" _
, "Nombre: " _
, "(i) No hay cambios para guardar" _
, "No hay ningún programa" _
, "No se salvó el proyecto!" _
, "(X) No se ha salvado el proyecto!" _
, "Permiso para recuperar contraseña: Si" _
, "Permiso de recuperar programa:" _
, "/!\ Esta versión de BIOS no soporta depuración" _
, "/!\ Debe seleccionar una línea del programa para depurar" _
, "Si" _
, "Tamaño máx. programa:  {0}  bytes" _
, "Tipos de PLC" _
, "Tipos de PLC, existentes y futuros" _
, "Variantes:" _
, "Versión  {0}" _
, "Versión compilador  {0}" _
, "Dirección memoria = " _
, "/!\ Se cambia de formato, de proyecto a archivo único (en la misma carpeta)" _
}
    ''' <summary>
    ''' These are the English texts. They serve both the listed English cultures and every culture
    ''' name SetCulture does not recognise, so this array must stay complete and aligned with Arr0.
    ''' The glossary heading embeds two ChrW(&amp;H200B) zero-width spaces. It looks like the
    ''' Spanish and Portuguese headings when shown, but it is two characters longer and will not
    ''' compare equal to a typed "--- Glossary: ---".
    ''' </summary>
    Dim Arr2() As String = {
"The COM and LPT names are prohibited" _
, "The COMx and LPTx names are prohibited" _
, "The name can not contain spaces or punctuation or number. {0} Choose another name" _
, "It is not allowed to use a statement such as name ({0})" _
, "(IL) instructions" _
, "Tab Name/subroutine to invoke use the corresponding instruction followed by the assigned name." _
, "{0} already exists. Please choose another name" _
, "It is not allowed to use '{0}' as a name." _
, "New Tab / subroutine" _
, ", area = " _
, "/!\ Address exceeds the memory area ({0} variables)" _
, "/!\ Address size exceeds the memory area ({0} variables)" _
, "-- Temporary files --" _
, "Password must be between 1 and 65535" _
, "Must be a single argument" _
, "Modbus address =" _
, "Take Out?" _
, "The program has been modified" _
, "EQU removed" _
, "There is already a {0}" _
, "export Equs" _
, "Failed saved file {0}: /n {1}" _
, "The 'main' project file is missing" _
, "format =" _
, "Do I save the program before importing?" _
, "Importar EQUs" _
, "Information project." _
, "No instruction is {0}" _
, "Menu:" _
, "Must not be a number" _
, "Must not have tabs" _
, "Must have no comments" _
, "Must not have spaces" _
, "Must not have points" _
, "lack address" _
, "No is the BIOS &lt;{0}&gt; for this the '{1}'" _
, "The name must begin with a letter and must not contain spaces" _
, "Not specified name" _
, "Not Found" _
, "No place to add" _
, "Could not create '{0}' The project was not saved!" _
, "PLC model is not recognized '{0}'" _
, "No pattern and/or BIOS selected" _
, "/!\ Do not line {0} is in the flap {1} in the file &lt;cmpl.dbg&gt;" _
, "Could not create '{0}'. The project was not saved!" _
, "No name that can be used" _
, "The address must be an integer" _
, "Path: " _
, "To save Modified?" _
, "Are you sure you want to delete {0}?" _
, "For bit select an item from the list on the right" _
, "subroutines:" _
, "; Type = " _
, "CPU Type = " _
, "Total constant = " _
, "Total counters = " _
, "Total entries = " _
, "Total analog inputs = " _
, "Total state = " _
, "Total mem. retention = " _
, "Total output = " _
, "Total analog outputs = " _
, "Total timers = " _
, "Total variable = " _
, "The variable already exists and was not added" _
, "----------------- variables added" _
, "Variants of {0}" _
, "BIOS Version = " _
, "(X) {0} already exists" _
, "Now there '{0}' between the variables. Please choose another name" _
, "Total: {0}" _
, "Results" _
, "It not allowed to use the name of an instruction such as name or label." _
, "This project is made with a different version of Ladder, and can not be converted." _
, "Unable to create the folder: " _
, "Missing create project." _
, "Passed to run mode: check status" _
, "To receive the program from the PLC, you must create a new project, " & vbCrLf & "If you do not know the ROM version, you can adjust it by questioning the PLC, " & vbCrLf & "Everything will be saved automatically once it is received." _
, "The project is not new or was saved. Do you want to replace it with the one received from the PLC?" _
, "About the license" _
, "PLC Binary" _
, "Recovered Binaries (* .bin) | * .bin" _
, "Start" _
, "Search for and replace" _
, "Expires on: {0}{1}" _
, "Compiler" _
, "Compiling ..." _
, "Created on: {0}{1}" _
, "There is no debug file" _
, "Description:" _
, "Sent" _
, "Sending program: wait ..." _
, "{0} bytes sent: waiting for response ..." _
, "Licenses (* .lic)| * .lic" _
, "--- Glossary: " & ChrW(&H200B) & ChrW(&H200B) & "---" _
, "C8, C16, C32 and Cf = 8, 16, 32 bit and floating point constants" _
, "Int = 16 bit integer" _
, "Sng = simple precision floating point" _
, "Lng = Length 32 bit" _
, "Import license" _
, "/!\ Ladder not yet supported" _
, "License assigned to: {0}{1}" _
, "Max. F_TRIG or R_TRIG: {0}" _
, "PLC model: {0}" _
, "Model - Number" _
, "No" _
, "/!\ Not compiled: both programs must be the same" _
, "Does not exist" _
, "/!\ File not found" _
, "Not to compile" _
, "There is no program" _
, "No instructions" _
, "First name:" _
, "(i) No changes to save" _
, "There is no program" _
, "The project was not saved!" _
, "(X) The project has not been saved!" _
, "Permission to recover password: Yes" _
, "Permission to recover program:" _
, "/!\ This BIOS version does not support debugging" _
, "/!\ You must select a program line to debug" _
, "Yes" _
, "Max size program: {0} bytes" _
, "PLC types" _
, "PLC types, existing and future" _
, "Variants:" _
, "Version {0}" _
, "Compiler version {0}" _
, "Memory address = " _
, "/!\ The format is changed, from project to single file (in the same folder)" _
}
    ''' <summary>
    ''' These are the Portuguese texts, shared by "pt-BR" and "pt-PT". Like the other text arrays,
    ''' each entry's index must match its key's index in Arr0, since SetCulture pairs them only by
    ''' position.
    ''' </summary>
    Dim Arr3() As String = {
"Os nomes COM e LPT são proibidos" _
, "Os nomes COMx e LPTx são proibidos" _
, "O nome não pode conter espaços ou pontuação ou número. {0} Escolha outro nome" _
, "Não é permitido usar uma declaração como nome ({0})" _
, "(IL) instruções" _
, "Tab Nome/sub-rotina para invocar o uso da instrução correspondente, seguido do nome." _
, "{0} já existe. Por favor, escolha outro nome" _
, "Não é permitido usar '{0}' como um nome." _
, "New Tab / sub-rotina" _
, ", área = " _
, "/!\ Endereço excede a área de memória ({0} variáveis)" _
, "/!\ Tamanho Endereço excede a área de memória ({0} variáveis)" _
, "-- Arquivos temporários --" _
, "A senha deve ter entre 1 e 65535" _
, "Deve ser um único argumento" _
, "Modbus endereço = " _
, "Tirar?" _
, "O programa foi modificado" _
, "EQU removido" _
, "Já existe um {0}" _
, "exportação Equs" _
, "Arquivo salvo Falha {0}: /n {1}" _
, "O 'main' arquivo de projeto está em falta" _
, "Format =" _
, "Faço para salvar o programa antes de importar?" _
, "Import Equs" _
, "Projeto de Informação." _
, "Nenhuma instrução é {0}" _
, "Menu:" _
, "Não deve ser um número" _
, "Não deve ter abas" _
, "Must have no comments" _
, "Não deve ter espaços" _
, "Não deve ter pontos" _
, "falta endereço" _
, "Não é a BIOS &lt;{0}&gt; para isso o '{1}'" _
, "O nome deve começar com uma letra e não deve conter espaços" _
, "Nome não especificado" _
, "Não Encontrado" _
, "Não há lugar para adicionar" _
, "Não foi possível criar '{0}' O projeto não foi salva!" _
, "Modelo PLC não é reconhecido '{0}'" _
, "Sem padrão e/ou BIOS selecionado" _
, "/!\ Não linha {0} está na aba {1} no arquivo &lt;cmpl.dbg&gt;" _
, "Não foi possível criar '{0}'. O projeto não foi salva!" _
, "Sem nome que podem ser utilizadas" _
, "O endereço deve ser um número inteiro" _
, "Caminho: " _
, "Para salvar modificação?" _
, "Tem certeza de que deseja excluir {0}?" _
, "Por pouco selecionar um item da lista à direita" _
, "As sub-rotinas:" _
, "; Type = " _
, "Tipo de CPU = " _
, "Total constantes = " _
, "Total de contadores = " _
, "Total de entradas = " _
, "Total de entradas analógicas = " _
, "Estado Total = " _
, "Mem total. retenção = " _
, "Total de saída = " _
, "Total de saídas analógicas = " _
, "Total de timers = " _
, "Variável Total = " _
, "A variável já existe e não foi adicionado" _
, "----------------- variáveis acrescentou" _
, "Variantes de {0}" _
, "BIOS Version = " _
, "(X) {0} já existe" _
, "Agora há '{0}' entre as variáveis. Por favor, escolha outro nome" _
, "Total: {0}" _
, "Resultado" _
, "Ele não tem permissão para usar o nome de uma instrução como nome ou rótulo." _
, "Este projeto é feito com uma versão diferente da Escada, e não podem ser convertidos." _
, "Não é possível criar a pasta: " _
, "Falta criar projeto." _
, "Passado para o modo de execução: verifique o status" _
, "Para receber o programa do PLC, você deve criar um novo projeto. " & vbCrLf & "Se você não conhece a versão da ROM, pode ajustá-lo questionando o PLC, " & vbCrLf & "Tudo será salvo automaticamente assim que for recebido." _
, "O projeto não é novo ou foi salvo. Deseja substituí-lo pelo que foi recebido do CLP?" _
, "Sobre a licença" _
, "Binário PLC" _
, "Binários recuperados (* .bin) | * .bin" _
, "Iniciar" _
, "Pesquisar e substituir" _
, "Expira em: {0}{1}" _
, "Compilador" _
, "Compilando ..." _
, "Criado em: {0}{1}" _
, "Não há arquivo de depuração" _
, "Descrição:" _
, "Enviado" _
, "Enviando programa: aguarde ..." _
, "{0} bytes enviados: aguardando resposta ..." _
, "Licenças (* .lic)| * .lic" _
, "--- Glossário: ---" _
, "C8, C16, C32 e Cf = 8, 16, 32 bits e constantes de ponto flutuante" _
, "Int = inteiro de 16 bits" _
, "Sng = ponto flutuante de precisão simples" _
, "Lng = comprimento 32 bits" _
, "Licença de importação" _
, "/!\ Ladder ainda não é suportado" _
, "Licença atribuída a: {0}{1}" _
, "Máx. F_TRIG ou R_TRIG: {0}" _
, "Modelo de PLC: {0}" _
, "Modelo - Número" _
, "Não" _
, "/!\ Não compilado: ambos os programas devem ser os mesmos" _
, "Não existe" _
, "/!\ Arquivo não encontrado" _
, "Não compilar" _
, "Não existe programa" _
, "Sem instruções" _
, "Nome:" _
, "(i) Não há alterações para salvar" _
, "Não existe programa" _
, "O projeto não foi salvo!" _
, "(X) O projeto não foi salvo!" _
, "Permissão para recuperar a senha: Sim" _
, "Permissão para recuperar o programa:" _
, "/!\ Esta versão do BIOS não suporta depuração" _
, "/!\ Você deve selecionar uma linha de programa para depurar" _
, "Sim" _
, "Tamanho máximo programa: {0} bytes" _
, "Tipos de PLC" _
, "Tipos de PLC, existentes e futuros" _
, "Variantes:" _
, "Versão {0}" _
, "Versão do compilador {0}" _
, "Endereço de memória = " _
, "/!\ O formato é alterado, de projeto para arquivo único (na mesma pasta)" _
}
    ''' <summary>
    ''' This maps message keys to the texts of the current language. SetCulture replaces it with a
    ''' new instance on every call, and GetString only reads it. Because the constructor always
    ''' calls SetCulture, it is not Nothing once an instance exists.
    ''' </summary>
    Dim MsgDict As Dictionary(Of String, String)
    ''' <summary>
    ''' The culture name defaults to "en-US", so New frmeditorLang() yields English. Passing a name
    ''' such as "es-MX" yields Spanish from the start, without a second SetCulture call.
    ''' </summary>
    Sub New(Optional ByVal CultureName As String = "en-US")
        SetCulture(CultureName)
    End Sub

    ''' <summary>
    ''' This selects a language from the culture name and rebuilds MsgDict from the matching text
    ''' array. Matching is by exact listed names only. For example, "es-MX" gets Spanish, "pt-BR"
    ''' gets Portuguese, and an unlisted name such as "es-US" or "fr-FR" falls through to English.
    ''' The assignments to CultureName inside each branch change only this method's ByVal copy of
    ''' the argument.
    ''' </summary>
    Public Sub SetCulture(ByVal CultureName As String)
        ' A fresh dictionary is needed on each call. Reusing the old one would make Add throw
        ' ArgumentException on the first key, because every key would already be present from the
        ' previous language.
        MsgDict = New Dictionary(Of String, String)
        Select Case CultureName
            ' These nineteen Spanish culture names all share the single Arr1 table.
            Case "es-AR", "es-ES", "es-BO", "es-CL", "es-CO", "es-CR", "es-DO", "es-EC", "es-GT", "es-HN", "es-MX", "es-NI", "es-PA", "es-PE", "es-PR", "es-PY", "es-SV", "es-UY", "es-VE"
                CultureName = "es-AR"
                ' This walks Arr0 by index and pairs each key with the Spanish text at the same
                ' index. If Arr1 had fewer entries than Arr0, Arr1(I) would throw
                ' IndexOutOfRangeException partway through. Any extra Arr1 entries beyond Arr0's
                ' length would simply never be loaded.
                For I = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(I), Arr1(I))
                Next
            ' Any of these English names gives exactly the same result as Case Else. Both "en-UK"
            ' and "en-GB" are listed, so either spelling is accepted.
            Case "en-US", "en-UK", "en-AU", "en-BZ", "en-CA", "en-CB", "en-GB", "en-IE", "en-JM", "en-NZ", "en-PH", "en-TT", "en-ZA", "en-ZW"
                CultureName = "en-US"
                ' This loads the English text at each index under the key at the same index, with
                ' the same length rule as the Spanish loop.
                For I = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(I), Arr2(I))
                Next
            Case "pt-BR", "pt-PT"
                CultureName = "pt-PT"
                ' This pairs each Arr0 key with the Portuguese text at the same index. As with the
                ' other loops, Arr3 must have at least as many entries as Arr0.
                For I = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(I), Arr3(I))
                Next


            ' Any name not listed above lands here and gets English, so SetCulture never leaves
            ' MsgDict empty for an unknown culture.
            Case Else
                CultureName = "en-US"
                ' This is the same English load as the en-US branch. Both must be updated together
                ' if the English source array changes.
                For I = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(I), Arr2(I))
                Next
        End Select

    End Sub
    ''' <summary>
    ''' This returns the current language's text for Key, or an empty string when the key is not in
    ''' MsgDict; it never throws for an unknown key. The lookup uses the dictionary's default
    ''' case-sensitive string comparison. For example, under "en-US", GetString("vb_Si") returns
    ''' "Yes", but GetString("vb_si") returns "". A Nothing key makes TryGetValue throw
    ''' ArgumentNullException.
    ''' </summary>
    Public Function [GetString](ByVal Key As String) As String
        ' TryGetValue always overwrites this variable, setting it to Nothing on a miss. The
        ' starting value therefore matters only for readability; the explicit Return "" below is
        ' what guarantees a non-Nothing result.
        Dim Value As String = ""
        ' For example, after SetCulture("es-AR"), GetString("vb_yaExiste") returns "(X) {0} ya
        ' existe". The caller must still substitute {0} itself.
        If MsgDict.TryGetValue(Key, Value) = True Then
            Return Value
        End If
        ' A missing key returns an empty string rather than the key itself. A mistyped key
        ' therefore shows up in the interface as a blank message instead of an error, and callers
        ' cannot tell it apart from an empty translation.
        Return ""
    End Function
End Class
