''' <summary>
''' Shifts non-blank strings forward into blank slots in place, trimming each moved one, so {"a","
''' ","b"} becomes {"a","b",""}; the same array is returned.
''' </summary>
Public Class clsCompacta
    Public Function CompactaArray(Ar As String()) As System.Array
        Dim i As Integer
        Dim j As Integer
        For i = 0 To UBound(Ar)
            If Ar(i).Trim = "" Then
                For j = i To UBound(Ar)
                    If Ar(j).Trim <> "" Then
                        Ar(i) = Ar(j).Trim
                        Ar(j) = ""
                        Exit For
                    End If
                Next j
            End If
        Next i
        Return Ar
    End Function
End Class
