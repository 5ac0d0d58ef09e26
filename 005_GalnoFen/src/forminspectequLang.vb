''' <summary>
''' Texts of FormInspectEqu (the variable list window) in Spanish, English and Portuguese, by key; the same pattern as the other *Lang tables.
''' </summary>
Public Class forminspectequLang
    Dim MsgDict As Dictionary(Of String, String)

    ' KEYs
    Dim Arr0() As String = {"vb_archivo_existe_reemplazarlo", _
                            "vb_quiere_reemplazarlo", _
                            "vb_reemplazar", _
                            "vb_exportado_mis_doc", _
                            "vb_copiado_portap", _
                            "vb_item_fila"}

    'ES-ES
    Dim Arr1() As String = {"El archivo {0} ya existe.", _
                            "¿Quiere reemplazarlo?", _
                            "Reemplazar", _
                            "Exportado a Mis documentos: {0}", _
                            "Copiado al portapapeles", _
                            "Fila: "}

    'EN-US
    Dim Arr2() As String = {"The file {0} already exists.", _
                            "Do you want to replace it?", _
                            "Replace", _
                            "Exported to My Documents: {0}", _
                            "Copied to the clipboard", _
                            "Row: "}

    'PT-BR
    Dim Arr3() As String = {"O arquivo {0} já existe.", _
                            "Deseja substituí-lo?", _
                            "Substituir", _
                            "Exportado para Meus documentos: {0}", _
                            "Copiado para a área de transferência", _
                            "Linha: "}

    Public Sub New(Optional ByVal CultureName As String = "en-US")
        SetCulture(CultureName)
    End Sub

    Public Sub SetCulture(ByVal CultureName As String)

        ' A fresh dictionary on each call makes switching culture replace every text instead of
        ' mixing languages.
        MsgDict = New Dictionary(Of String, String)
        Dim i As Integer

        ' Names match exactly and case-sensitively, so "es-es", a neutral "es" or any unlisted
        ' region falls back to English.
        Select Case CultureName
            Case "es-AR", "es-ES", "es-BO", "es-CL", "es-CO", "es-CR", _
                 "es-DO", "es-EC", "es-GT", "es-HN", "es-MX", "es-NI", _
                 "es-PA", "es-PE", "es-PR", "es-PY", "es-SV", "es-UY", _
                 "es-VE"
                CultureName = "es-AR"

                For i = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(i), Arr1(i))
                Next

            Case "en-US", "en-UK", "en-AU", "en-BZ", _
                 "en-CA", "en-CB", "en-GB", "en-IE", _
                 "en-JM", "en-NZ", "en-PH", "en-TT", _
                 "en-ZA", "en-ZW"
                CultureName = "en-US"

                For i = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(i), Arr2(i))
                Next

            ' Both Portuguese variants share Arr3.
            Case "pt-BR", "pt-PT"
                CultureName = "pt-PT"

                For i = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(i), Arr3(i))
                Next

            Case Else
                CultureName = "en-US"

                ' Defaulted to en-US
                For i = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(i), Arr2(i))
                Next
        End Select

    End Sub

    ''' <summary>
    ''' An unknown key returns "", never Nothing, so callers can concatenate the result directly.
    ''' </summary>
    Public Function GetString(ByVal Key As String) As String
        Dim strValue As String = ""

        If MsgDict.TryGetValue(Key, strValue) Then

            Return strValue
        Else

            Return ""
        End If
    End Function

End Class
