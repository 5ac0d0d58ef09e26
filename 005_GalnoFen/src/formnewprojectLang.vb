''' <summary>
''' Texts of FormNewProject in Spanish, English and Portuguese, by key; the same pattern as the other *Lang tables.
''' </summary>
Public Class formnewprojectLang
    Dim MsgDict As Dictionary(Of String, String)

    ' KEYs
    Dim Arr0() As String = {"vb_ProgYaExiste", _
                            "vb_ReempAlGuardar", _
                            "vb_NewProjectElijaDestino", _
                            "vb_NewProjectElijaNombre", _
                            "vb_NewProjectElijaID", _
                            "vb_NewProjectElijaROM", _
                            "vb_NewProjectPLCDescriptor"}

    'ES-ES
    Dim Arr1() As String = {"El programa ya existe.", _
                            "Se reemplazará al guardar.", _
                            "Elija la carpeta de destino", _
                            "Elija un nombre para el proyecto", _
                            "Elija el ID del PLC", _
                            "Elija la ROM del PLC", _
                            "Descriptor del PLC"}

    'EN-US
    Dim Arr2() As String = {"The program already exists.", _
                            "It will be replaced when saved.", _
                            "Choose the destination folder", _
                            "Choose a name for the project", _
                            "Choose the PLC ID", _
                            "Choose the PLC ROM", _
                            "PLC descriptor"}

    'PT-BR
    Dim Arr3() As String = {"O programa já existe.", _
                            "Será substituído ao salvar.", _
                            "Escolha a pasta de destino", _
                            "Escolha um nome para o projeto", _
                            "Escolha o ID do PLC", _
                            "Escolha a ROM do PLC", _
                            "Descritor do PLC"}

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
