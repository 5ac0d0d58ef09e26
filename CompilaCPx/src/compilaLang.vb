' Supplies the compiler's user-facing message texts in Spanish, English or Portuguese, looked up
' by a fixed set of string keys. Four parallel arrays hold the keys and one translation per
' language, matched by position. SetCulture picks one translation array from a culture name and
' copies it into a dictionary keyed by the entries of Arr0. GetString then reads that dictionary,
' so SetCulture must have run first; the constructor guarantees this by calling it. Calling
' SetCulture again later swaps the whole language at once.
Imports Microsoft.VisualBasic
Imports System.IO
''' <summary>
''' Construct it with a culture name, then ask for texts by key. The returned text may contain
''' composite-format placeholders such as {0}, which GetString returns unfilled.
''' </summary>
Public Class compilaLang
    ''' <summary>
    ''' Message keys. Position i here matches position i in Arr1, Arr2 and Arr3, so keys and texts
    ''' must be added, removed or reordered in all four arrays together. Keys must be distinct,
    ''' because Dictionary.Add throws ArgumentException on a duplicate. Lookup uses the default
    ''' comparer, so it is case-sensitive: "vb_Exp" and "vb_exp" would be different keys.
    ''' </summary>
    Dim Arr0 As String() = {"vb_argumentoRango",
                            "vb_castCopiaran",
                            "vb_castCopiaran1ro",
                            "vb_compilando",
                            "vb_debugActivado",
                            "vb_definicionVarNoValida",
                            "vb_demasiadosArgumentos",
                            "vb_etiquetas",
                            "vb_excede",
                            "vb_excedeMaximo",
                            "vb_ExpDots",
                            "vb_falatanArgumentos",
                            "vb_faltanArgumentos",
                            "vb_instruccionArgumento",
                            "vb_instruccionInvalida",
                            "vb_instruccionReservadas",
                            "vb_invalidInstruccion",
                            "vb_linea",
                            "vb_lineas",
                            "vb_lineasCompiladas",
                            "vb_llamadaExtra",
                            "vb_menu",
                            "vb_menuDots",
                            "vb_noHallado2",
                            "vb_procesandoLineas",
                            "vb_procesandoSaltos",
                            "vb_programaExcede",
                            "vb_recavandoDatos",
                            "vb_retornoExtra",
                            "vb_saltoAtras",
                            "vb_saltoNoHallado",
                            "vb_saltosLlamadas",
                            "vb_sinMenuError",
                            "vb_soloHasta",
                            "vb_totalCompilado",
                            "vb_totalErrores",
                            "vb_Exp",
                            "vb_arg_text",
                            "vb_No_se_halla_la_variante",
                            "vb_No_se_ha_hallado_cie",
                            "vb_TACCU_Over",
                            "vb_TACCU_Off_area",
                            "vb_es_IEC61131"}

    ''' <summary>
    ''' Spanish texts, loaded for the Spanish culture names in SetCulture. Each entry lines up by
    ''' index with the key in Arr0. Entries ending in a quote or a space are meant to have more text
    ''' appended by the caller rather than formatted.
    ''' </summary>
    Dim Arr1 As String() = {"El argumento {0} debe ser estar entre {1} y {2}.¡Los temporizadores pueden provocar desbordamientos al covertir de décimas a enteros!",
                            "Solo se copiarán los 16 bits de '{0}' a '{1}'",
                            "Solo se copiarán los 1º 16 bits de '{0}' a '{1}'",
                            "-- Compilando --",
                            "(i)Archivo Debug activado",
                            " Definición de variable no válida: '",
                            "Demasiados argumentos ({0}) para '{1}' ({2} args.). Consulte documentación instrucción.",
                            "  etiquetas",
                            "El argumento {0} excede el límite de memoria",
                            "(X)Excede el máximo de {0} bytes",
                            "Expansiones: ",
                            " Faltan argumentos para la instrucción '",
                            "Faltan los argumentos para la instrución",
                            "No se puede usar una instrucción como etiqueta ni como argumento",
                            "No tiene formato ni instrucción válida",
                            "No se puede usar una instrucción como etiqueta ni como argumento (ver palabras reservadas)",
                            ": No se ha hallado `{0}´ como instrucción",
                            "; Línea: ",
                            "  líneas",
                            "{0} líneas compiladas ({1} bytes)",
                            "LLamada extra en {0}",
                            "-- Menú --",
                            "Menú: ",
                            "No hallado:   ",
                            "(i)Procesando líneas...",
                            "-- Procesando saltos --",
                            "El programa excede el tamaño disponible en línea {0}",
                            "(i)Recavando datos...",
                            "Retorno extra en {0}",
                            "Salto hacia atrás",
                            ": Destino del salto no hallado: ",
                            "  saltos o llamadas",
                            "/!\ Sin menú, o error: ({0})",
                            "Solo se pueden usar hasta {0} instrucciones con argumento oculto",
                            "(i)Total compilado: ",
                            "-- Total errores: ",
                            "-- Expansiones --",
                            "La instrucción {0} no puede usar un argumento de texto ({1})",
                            "No se puede usar la cantidad o tipo de argumentos: verificar.",
                            ": No encontrado '{0}' como instrucciones, etiqueta '{1}'",
                            "No hay mas espacio para instrucciones TACCU",
                            "El argumento está fuera del área. Solo en áreas V y M," ,
                            "Denominación norma IEC61131: intente usar otro nombre mas descriptivo"}

    ''' <summary>
    ''' English texts, used for the English culture names and also as the fallback for any culture
    ''' name SetCulture does not recognise. Each entry lines up by index with Arr0.
    ''' </summary>
    Dim Arr2 As String() = {"The argument {0} must be between {1} and {2}.¡Timers can cause overflow when converting from decimal to integer!",
                            "Only to copy the 16 bits of '{0}' to '{1}'",
                            "Only to copy the first 16 bits of '{0}' to '{1}'",
                            "-- Compiling --",
                            "(i)Debug file enabled",
                            "Variable definition is not valid: '",
                            "Too many arguments ({0}) for '{1}' ({2} args.). Consult documentation of the instruction.",
                            "  labels",
                            "Argument {0} exceeds the memory limit",
                            "(X)Exceeds the maximum of {0} bytes",
                            "Expansions: ",
                            " Few arguments for the instruction '",
                            "Missing arguments for the instruction",
                            "You can not use a instruction such as label or as an argument",
                            "It is not formatted or valid instruction",
                            "You can not use a instruction such as label or as an argument (see reserved words)",
                            ": The instruction `{0}´ can't be found",
                            "; Line: ",
                            "  lines",
                            "{0} compiled lines ({1} bytes)",
                            "Extra call on {0}",
                            "-- Menu --",
                            "Menu: ",
                            "Not Found:  ",
                            "(i)Processing lines",
                            "-- Processing jumps--",
                            "The program size exceeds available memory in the line {0}",
                            "(i) Indexing data...",
                            "Extra return on {0}",
                            "Jump back",
                            ": Jump destination not found: ",
                            "  jumps or calls",
                            "/!\ No menu, or error: ({0})",
                            "You can only use up to {0} instructions with hidden argument",
                            "(i)Total compiled: ",
                            "-- Total errors: ",
                            "-- Expansions --",
                            "The instruction {0} can not use a text argument ({1})",
                            "The number or type of arguments can not be used: verify.",
                            ": Not found '{0}' as instructions, label '{1}'",
                            "No more space for instructions Taccu"   ,
                            "The argument is out of the area. Only in areas V and M," ,
                            "IEC61131 standard designation: try using another more descriptive name"}

    ''' <summary>
    ''' Portuguese texts, used for "pt-BR" and "pt-PT". Each entry lines up by index with Arr0. The
    ''' array must be at least as long as Arr0, or the copy loop in SetCulture throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Dim Arr3 As String() = {"O argumento {0} tem de ser estar entre {1} e {2} temporizadores .¡Los transborda pode causar todo o covertir de décimos!",
                            "Apenas a cópia de 16 bits '{0}' para '{1}'",
                            "Apenas os primeiros 16 bits serão copiados '{0}' para '{1}'",
                            "-- Compilando --",
                            "(i)Arquivo de depuração ativado",
                            "Definición de variable no válida: '",
                            "Muitos argumentos ({0}) para '{1}' ({2} args.). Consulte a documentação da instrução.",
                            "  etiquetas",
                            "O argumento {0} excede o limite de memória",
                            "(X) Excede o máximo de {0} bytes",
                            "Expansões: ",
                            "Faltando argumentos para a instrução deve",
                            "Faltando argumentos para a instrução deve",
                            "Você não pode usar uma instrução como um tag ou como um argumento",
                            "Não formatado ou instrução inválida",
                            "Você não pode usar uma instrução como um tag ou como um argumento (ver palavras reservadas)",
                            ": Não foi encontrado '{0}' como instruções",
                            "; linha:   ",
                            "  linhas",
                            "Linhas compilados {0} ({1} bytes)",
                            "Chamada extra {0}",
                            "-- Menú --",
                            "Menú: ",
                            "Não encontrado: ",
                            "(i)Procesando líneas...",
                            "-- Procesando saltos --",
                            "O tamanho do programa excede o disponível on-line {0}",
                            "(i)Coletando dados...",
                            "Retorno extra para {0}",
                            "Salte para trás",
                            ": Salto destino não encontrado: ",
                            "  saltos o llamadas",
                            "/!\ Nenhum menu, ou erros: ({0})",
                            "Você só pode usar-se {0} instruções argumento oculto",
                            "(i)Total compilado: ",
                            "-- Total de erros: ",
                            "-- Expansões --",
                            "A instrução {0} não pode usar um argumento de texto ({1})",
                            "O número ou o tipo de argumentos não podem ser usados: verify.",
                            ": Não foi encontrado '{0}' como instruções, rótulo '{1}'",
                            "Não há mais espaço para as instruções TACCU"   ,
                            "O argumento é fora da área. Somente em áreas V e M,",
                            "IEC61131 nome padrão: tente usar um nome mais descritivo"}

    ''' <summary>
    ''' Active key-to-text table. It is Nothing only until the constructor's call to SetCulture, and
    ''' each later SetCulture call replaces it with a new instance.
    ''' </summary>
    Private MsgDict As Dictionary(Of String, String)

#Region "SetCulture"
    ''' <summary>
    ''' With no argument the messages are English. Any unrecognised name gives the same result,
    ''' through the fallback branch in SetCulture.
    ''' </summary>
    Sub New(Optional ByVal CultureName As String = "en-US")
        SetCulture(CultureName)
    End Sub

    ''' <summary>
    ''' Matching is an exact, case-sensitive comparison against the listed names. For example,
    ''' "es-MX" gives Spanish, "pt-BR" gives Portuguese, and "fr-FR" or "es-mx" fall through to
    ''' English.
    ''' </summary>
    Sub SetCulture(ByVal CultureName As String)
        ' A fresh dictionary is built on every call. Switching language therefore cannot leave
        ' stale texts from the previous language, and re-adding the same keys cannot hit a
        ' duplicate-key exception.
        MsgDict = New Dictionary(Of String, String)

        ' Only the whole culture name is compared, never its language prefix. Spanish or English
        ' regions not listed here use the Case Else branch.
        Select Case CultureName
            Case "es-AR", "es-ES", "es-BO", "es-CL", "es-CO", "es-CR", "es-DO", "es-EC", "es-GT", "es-HN", "es-MX",
                 "es-NI", "es-PA", "es-PE", "es-PR", "es-PY", "es-SV", "es-UY", "es-VE"
                CultureName = "es-AR"
                ' Copies every key with the text at the same index. The loop bound comes from
                ' Arr0, so a translation array with fewer entries throws part-way through. In that
                ' case MsgDict is left half filled.
                For i = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(i), Arr1(i))
                Next

            ' Listed English regions take the same path as the fallback below. Both copy from
            ' Arr2.
            Case "en-US", "en-UK", "en-AU", "en-BZ", "en-CA", "en-CB", "en-GB", "en-IE", "en-JM",
                 "en-NZ", "en-PH", "en-TT", "en-ZA", "en-ZW"
                CultureName = "en-US"
                For i = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(i), Arr2(i))
                Next

            ' Both Portuguese variants share a single set of texts from Arr3.
            Case "pt-BR", "pt-PT"
                CultureName = "pt-PT"
                For i = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(i), Arr3(i))
                Next

            ' Fallback for every other value, including an empty string. The messages end up in
            ' English rather than failing, so GetString always has a full table to read.
            Case Else
                CultureName = "en-US"
                For i = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(i), Arr2(i))
                Next

        End Select
    End Sub


    ''' <summary>
    ''' Looks up a message by key in the table for the current language. An unknown key, or a key
    ''' with a different letter case, yields an empty string instead of an exception, so a
    ''' misspelled key shows up as missing text in the output.
    ''' </summary>
    Function GetString(ByVal Key As String) As String
        ' TryGetValue overwrites this with the found text on success.
        Dim Resultado As String = ""
        If MsgDict.TryGetValue(Key, Resultado) Then
            Return Resultado
        Else
            ' Missing keys map to an empty string rather than Nothing, so callers can concatenate
            ' the result or pass it to String.Format without a null check.
            Return ""
        End If
    End Function

#End Region

End Class
