''' <summary>
''' Wraps a Windows Forms ListBox so code can find items by their text and reorder them in the style
''' of VB6. The search compares item text without regard to case. It uses binary search when the box
''' is Sorted and a backward linear scan otherwise. The sorts are in-place bubble sorts that move
''' each item's VB6 ItemData along with its text, and the control is hidden while items are swapped.
''' The ListBox is given once in the constructor and stored for the searching and sorting methods.
''' </summary>
Public Class ListBoxAdapter

    Private m_Obj As System.Windows.Forms.ListBox

    ''' <summary>
    ''' A DBNull argument becomes "" before the search. The result then drives selection: a found
    ''' index selects that item, and -1 clears the selection. The same index is returned.
    ''' </summary>
    Public Function SearchByListData3(ByVal vStr) As Integer
        Dim i%
        If IsDBNull(vStr) Then vStr = ""
        i = SearchByListData2(vStr)
        If (i >= 0) Then
            m_Obj.SelectedIndex = i
        Else
            m_Obj.SelectedIndex = -1
        End If
        SearchByListData3 = i
    End Function
    
    Public ReadOnly Property ClassName As String
        Get
            Return "ComboBoxAdapter"
            
        End Get
    End Property

    ''' <summary>
    ''' Returns -1 when no ListBox is set, the object is not a ListBox, or the argument is Nothing
    ''' or DBNull. Any value that is not a string is converted with CStr before comparing.
    ''' </summary>
    Public Function SearchByListData2(ByVal vStr) As Integer
        Dim lLow%, lHigh%, lMid%, lCompare%


        SearchByListData2 = -1
        If m_Obj Is Nothing Then
            MsgBox(ClassName & ":请先设置对像!")
            Exit Function
        End If

        '判断是否列表框

        Select Case TypeName(m_Obj)
            Case "ListBox", "ListBox"
            Case Else
                SearchByListData2 = -1
                Err.Clear()
                Exit Function
        End Select

        '判断搜索字符是否为空

        If IsNothing(vStr) Or IsNothing(vStr) Or IsDBNull(vStr) Then
            SearchByListData2 = -1
            Err.Clear()
            Exit Function
        End If

        ' 判断是否字符型
        ' 非字符型则转换为字符
        If TypeName(vStr) <> "String" Then
            vStr = CStr(vStr)

        End If

        With m_Obj


            If .Sorted = True Then

                lLow = 0
                lHigh = .Items.Count - 1
                ' The halving only works if the items' order agrees with a text comparison that
                ' ignores case. For example, searching "C" in a, b, c: mid 1 gives "b", so low
                ' becomes 2; mid 2 gives "c" and returns 2.
                While (lLow <= lHigh)
                    lMid = CInt((lHigh + lLow) / 2)
                    Dim sTest$
                    sTest = .Items(lMid).ToString

                    lCompare = StrComp(vStr, sTest, CompareMethod.Text)
                    If lCompare > 0 Then
                        lLow = lMid + 1
                    ElseIf lCompare < 0 Then
                        lHigh = lMid - 1
                    ElseIf lCompare = 0 Then
                        SearchByListData2 = lMid
                        Exit Function
                    End If
                End While

            Else

                Dim sTmp As String

                ' lCompare is reused as the index and counts down, so among duplicate texts the
                ' last matching item's index is returned.
                lCompare = .Items.Count - 1
                Do While lCompare >= 0
                    sTmp = .Items(lCompare).ToString
                    If StrComp(vStr, sTmp, CompareMethod.Text) = 0 Then

                        SearchByListData2 = lCompare
                        Exit Function
                    End If
                    lCompare = lCompare - 1
                Loop

            End If
        End With
    End Function

    ''' <summary>
    ''' Narrows the int result to Short for callers written against 16-bit indexes.
    ''' </summary>
    Public Function SearchByListData(ByVal vStr) As Short
        SearchByListData = CShort(SearchByListData2(vStr))
    End Function

    ''' <summary>
    ''' Bubble sort on ItemData: bA True sorts ascending, False descending. It stops early after a
    ''' pass with no swap and returns True when done.
    ''' </summary>
    Public Function SortByItemData2(Optional ByRef bA As Boolean = True) As Boolean
        Dim bSorted As Boolean
        Dim j As Integer

        Dim itmp%, itmp2%
        Dim cItemTMP$
        Dim lPtr As Integer
        Dim lMax As Integer

        If m_Obj Is Nothing Then
            MsgBox("请先设置对像!")
            Exit Function
        End If

        With m_Obj

            .Visible = False

            lMax = .Items.Count - 1
            For lPtr = 0 To lMax
                bSorted = False
                ' Each pass walks from the end back to lPtr and bubbles the extreme value forward.
                ' For ItemData 3,1,2 ascending: the first pass swaps index 0 and 1 to give 1,3,2;
                ' the second swaps 1 and 2 to give 1,2,3; the third makes no swap and stops.
                For j = lMax - 1 To lPtr Step -1
                    itmp = CInt(Compatibility.VB6.GetItemData(m_Obj, j))
                    itmp2 = CInt(Compatibility.VB6.GetItemData(m_Obj, j + 1))
                    If (bA And itmp > itmp2) Or (Not bA And itmp < itmp2) Then
                        cItemTMP = .Items.Item(j + 1)
                        .Items.Item(j + 1) = .Items.Item(j)
                        .Items.Item(j) = cItemTMP
                        Compatibility.VB6.SetItemData(m_Obj, j + 1, itmp)
                        Compatibility.VB6.SetItemData(m_Obj, j, itmp2)
                        bSorted = True
                    End If
                Next j
                If Not bSorted Then Exit For
            Next lPtr

            .Visible = True

        End With

        SortByItemData2 = True
    End Function

    Public Function SortByItemData(Optional ByRef bA As Boolean = True) As Boolean
        Return SortByItemData2(bA)
    End Function
    Enum m_enumSortType
        m_eDesc
        m_eAsc
    End Enum
    ''' <summary>
    ''' Orders items by their own values, which must convert with CInt. Each swap exchanges the
    ''' ItemData entries as well, so every data value stays with its item.
    ''' </summary>
    Public Function SortByList2(Optional ByRef eSort As m_enumSortType = m_enumSortType.m_eAsc) As Boolean
        Dim bSorted As Boolean
        Dim j As Integer

        Dim itmp%, itmp2%
        Dim lPtr As Integer
        Dim lMax As Integer

        If m_Obj Is Nothing Then
            MsgBox(ClassName() & ":请先设置对像!")
            Exit Function
        End If

        With m_Obj

            .Visible = False

            lMax = .Items.Count - 1
            For lPtr = 0 To lMax
                bSorted = False
                For j = lMax - 1 To lPtr Step -1
                    itmp = CInt(.Items.Item(j))
                    itmp2 = CInt(.Items.Item(j + 1))
                    If (eSort = m_enumSortType.m_eAsc And itmp > itmp2) Or (eSort = m_enumSortType.m_eDesc And itmp < itmp2) Then
                        .Items.Item(j + 1) = itmp
                        .Items.Item(j) = itmp2
                        itmp = CInt(Compatibility.VB6.GetItemData(m_Obj, j + 1))
                        Compatibility.VB6.SetItemData(m_Obj, j + 1, Compatibility.VB6.GetItemData(m_Obj, j))
                        Compatibility.VB6.SetItemData(m_Obj, j, itmp)
                        bSorted = True
                    End If
                Next j

                If Not bSorted Then Exit For
            Next lPtr


            .Visible = True

        End With

        SortByList2 = True
    End Function

    ''' <summary>
    ''' Maps the boolean flag onto the sort enum: True gives ascending, False descending.
    ''' </summary>
    Public Function SortByList(Optional ByRef bA As Boolean = True) As Boolean
        If bA Then
            Return SortByList2(m_enumSortType.m_eAsc)
        Else
            Return SortByList2(m_enumSortType.m_eDesc)
        End If
    End Function
    Sub New(ByVal listObj As ListBox)
        m_Obj = listObj
    End Sub
End Class
