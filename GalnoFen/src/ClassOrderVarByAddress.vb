''' <summary>
''' Reorders a DataGridView's rows in place, ascending by column 1, and within each run of equal
''' column-1 values by column 2 and column 4. Ordenar gathers each group of equal values into Ord1
''' through the working lists, reorders that group, then empties the grid and adds the rows back in
''' Ord1's order.
''' </summary>
Public Class ClassOrderVarByAddress
    Private Ord1, Ord2, Ord3, Cpy As List(Of DataGridViewRow)
    Private Rms, Drs As List(Of Integer)
    Private _Dgv As DataGridView
    Private _EQU As ClassEQU.ClassEQU
    Public Property EQU As ClassEQU.ClassEQU
        Get
            Return _EQU
        End Get
        Set(value As ClassEQU.ClassEQU)
            _EQU = value
        End Set
    End Property
    Public Sub New()

    End Sub

    Public Sub Ordenar(ByRef Dgv As DataGridView, Optional EQU As ClassEQU.ClassEQU = Nothing)
        Dim i As Integer
        Dim j As Integer
        Dim Fila As DataGridViewRow
        Dim Valor As Integer
        Dim l As Integer
        Dim Dirección As Integer

        ' EQU must be passed here or set earlier through the property, otherwise this throws.
        If IsNothing(EQU) Then
            If IsNothing(_EQU) Then
                Throw New Exception("EQU is not defined")
            End If
        Else
            _EQU = EQU
        End If
        Ord1 = New List(Of DataGridViewRow)
        Ord2 = New List(Of DataGridViewRow)
        Ord3 = New List(Of DataGridViewRow)
        Cpy = New List(Of DataGridViewRow)
        Rms = New List(Of Integer)
        Drs = New List(Of Integer)
        ' Stopping at Rows.Count - 2 leaves the grid's last row out of the sort and out of the
        ' later removal.
        For i = 0 To Dgv.Rows.Count - 2
            Fila = New DataGridViewRow
            Fila = Dgv.Rows.Item(i)
            Cpy.Add(Fila)
        Next
        While Cpy.Count > 0
            Fila = Cpy(0)
            Valor = 0
            For i = 1 To Cpy.Count - 1
                If Cpy(i).Cells(1).Value < Fila.Cells(1).Value Then
                    Fila = Cpy(i)
                    Valor = i
                End If
            Next
            Rms.Clear()
            Drs.Clear()
            ' Rows tied with the minimum go to Ord1 in scan order, while Rms records their Cpy
            ' indices and Drs their Ord1 positions.
            For i = 0 To Cpy.Count - 1
                If Cpy(i).Cells(1).Value = Fila.Cells(1).Value Then
                    Rms.Add(i)
                    Ord1.Add(Cpy(i))
                    Drs.Add(Ord1.Count - 1)
                End If
            Next
            ' Removing from the highest index down keeps the remaining indices in Rms valid.
            For i = Rms.Count - 1 To 0 Step -1
                Cpy.RemoveAt(Rms.Item(i))
            Next

            If Drs.Count > 0 Then
                Ord2.Clear()
                Ord3.Clear()
                Rms.Clear()
                For i = 0 To Drs.Count - 1
                    Ord2.Add(Ord1(Drs(i)))
                Next
                ' The order within the group is column 2 equal to "0" through "15" in numeric
                ' order, then int_16 rows or untyped rows with column 2 "NO", then int_32, then
                ' real.
                For Dirección = 0 To 15
                    For i = 0 To Ord2.Count - 1
                        If Ord2(i).Cells(2).Value = Dirección.ToString Then
                            Ord3.Add(Ord2(i))

                        End If
                    Next
                Next

                For i = 0 To Ord2.Count - 1

                    If IsNothing(Ord2(i).Cells(4).Value) Then
                        If Ord2(i).Cells(2).Value = "NO" Then
                            Ord3.Add(Ord2(i))
                        End If
                    Else
                        If Ord2(i).Cells(4).Value = "int_16" Then
                            Ord3.Add(Ord2(i))
                        End If
                    End If
                Next
                For i = 0 To Ord2.Count - 1
                    If Ord2(i).Cells(4).Value = "int_32" Then
                        Ord3.Add(Ord2(i))
                    End If
                Next
                For i = 0 To Ord2.Count - 1
                    If Ord2(i).Cells(4).Value = "real" Then
                        Ord3.Add(Ord2(i))
                    End If
                Next
                Try
                    ' The new order replaces the group only when the counts match. A row caught by
                    ' two rules, say address "3" and int_16, makes Ord3 longer, so the group keeps
                    ' its scan order.
                    If Ord3.Count = Drs.Count Then
                        For i = 0 To Ord3.Count - 1
                            Ord1(Drs(i)) = Ord3(i)
                        Next
                    End If
                Catch ex As Exception
                    Debug.Print(ex.Message)
                End Try

            End If
        End While

        For i = Dgv.Rows.Count - 2 To 0 Step -1
            Dgv.Rows.RemoveAt(i)
        Next i
        ' A row that fails to be added is only printed to the debug output and does not return to
        ' the grid.
        For i = 0 To Ord1.Count - 1
            Try
                Dgv.Rows.Add(Ord1.Item(i))
            Catch ex As Exception
                Debug.Print(ex.Message)
            End Try

        Next
    End Sub

    Public Sub Dispose()
        Me.Finalize()
    End Sub

End Class
