''' <summary>
''' Wraps a 1-based Collection so items can be added, removed, looked up, tested for membership and
''' sorted. Sort reorders only an array of positions using Swap, then OrderByMapping copies the
''' items into a new Collection in that order and replaces recList, so the items themselves are not
''' moved during the comparisons.
''' </summary>
Class clsArray
    Private Const CLASS_NAME As String = "clsArray"
    Public recList As Collection

    Private Sub Class_Initialize_Renamed()
        recList = New Collection
    End Sub

    Sub New()
        Class_Initialize_Renamed()
    End Sub

    Public Sub Add(ByVal value As Object)
        recList.Add(value)
    End Sub

    Public Function count() As Integer
        count = recList.Count
    End Function

    Public Sub Remove(ByVal index As Object)
        recList.Remove(index)
    End Sub

    Public Function Item(ByVal index As Object) As Object
        Item = recList.Item(index)
    End Function

    ''' <summary>
    ''' Scans from position 1 and stops at the first item that compares equal with =; the result
    ''' stays False when nothing matches or the list is empty.
    ''' </summary>
    Public Function IsExist(ByVal newValue As Object) As Boolean
        Dim i As Integer
        Dim cnt As Integer

        cnt = count()
        For i = 1 To cnt Step 1
            If Item(i) = newValue Then
                IsExist = True
                Exit Function
            End If
        Next i
    End Function

    Public Function IsEmpty() As Boolean
        If count() > 0 Then Return False
        Return True
    End Function

    ''' <summary>
    ''' False sorts descending and True ascending; both branches run a bubble sort over positions 1
    ''' to count. Example ascending {3,1,2}: mapping goes [1,2,3] to [2,1,3] to [2,3,1], which reads
    ''' the values as 1,2,3.
    ''' </summary>
    Public Sub Sort(Optional ByRef sorted As Boolean = True)
        Const attrAsc As Boolean = True, attrDesc As Boolean = False
        Dim i, j, _
            vlStart As Integer, _
            vlEnd As Integer
        Dim vlcount As Integer

        Dim mapping() As Integer
        Dim iCurr, iPrev As Object

        vlcount = count()
        If vlcount < 1 Then Exit Sub  ' Array empty.
        ' The array runs from 0 to vlcount, and slot 0 is left unused so that positions match the
        ' Collection's 1-based indexes.
        ReDim mapping(vlcount)

        ' Index mapping.
        For vlStart = 1 To UBound(mapping)
            mapping(vlStart) = vlStart
        Next
        vlStart = 1
        vlEnd = vlcount

        Select Case sorted
            Case False
                For i = vlEnd To vlStart Step -1
                    For j = (vlStart + 1) To i
                        iCurr = Item(mapping(j))
                        iPrev = Item(mapping(j - 1))
                        If iPrev < iCurr Then
                            Swap(mapping, j, j - 1)
                        End If
                    Next
                Next
            Case attrAsc
                For i = vlEnd To vlStart Step -1
                    For j = (vlStart + 1) To i
                        iCurr = Item(mapping(j))
                        iPrev = Item(mapping(j - 1))
                        If iPrev > iCurr Then
                            Swap(mapping, j, j - 1)
                        End If
                    Next
                Next
        End Select

        ' Rebuilds the list only after all comparisons, because each comparison reads the original
        ' positions through mapping.
        OrderByMapping(mapping)
    End Sub

    Public Sub Swap(ByRef mapping() As Integer, ByVal indexCurr As Integer, ByVal indexPrev As Integer)
        Dim temp As Integer

        temp = mapping(indexCurr)
        mapping(indexCurr) = mapping(indexPrev)
        mapping(indexPrev) = temp
    End Sub

    Public Sub OrderByMapping(ByRef mapping() As Integer)
        Dim i As Integer
        Dim aTemp As clsArray

        aTemp = New clsArray  ' Dung bien doi tam thoi.
        For i = 1 To UBound(mapping)
            aTemp.Add(Item(mapping(i)))
        Next i

        ' The previous Collection is replaced rather than edited, so the list ends up in the new
        ' order.
        recList = aTemp.recList
    End Sub
End Class
