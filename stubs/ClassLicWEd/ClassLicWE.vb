''' <summary>
''' Stand-in for the maker's licence library (ClassLicWEd.ClassLicWE), which reads the licence file
''' (RutaArchivos, ArchivoLic). It grants nothing: whatever the file holds, the licence it gives
''' expired on 1/1/2000 and has every permission off, and reading a PLC's password is not allowed.
''' </summary>
Public Class ClassLicWE
    Public Structure S_Lic
        Dim FechaCaduca As String
        Dim Inspect_LDR As Boolean
        Dim Desc_sin_pas As Boolean
        Dim Leer_pas As Boolean
        Dim ShowDevTool As Boolean
    End Structure

    Public Property RutaArchivos As String = ""
    Public Property ArchivoLic As String = ""
    Public ReadOnly Property Lic As S_Lic
    Public ReadOnly Property Permiso_leer_pas As Boolean

    Public Sub Load()
        _Lic = New S_Lic With {.FechaCaduca = "1/1/2000"}
        _Permiso_leer_pas = False
    End Sub
End Class
