' Wraps a ComboBox so an item can be found, and optionally selected, by its associated data value.
' All three search methods go through SearchByItemData2.
Imports System.Windows.Forms
Public Class ComboBoxAdapter

    Enum m_enumSortType
        m_eDesc = 0
        m_eAsc = 1
    End Enum

    Private m_Obj As ComboBox

    Public ReadOnly Property ClassName() As String
        Get
            Return "ComboBoxAdapter"
        End Get
    End Property

    ''' <summary>
    ''' The selection changes only on a hit. A -1 result leaves SelectedIndex as it was.
    ''' </summary>
    Public Function SearchByItemData3(ByVal lngData As Object) As Integer
        Dim i As Integer = Me.SearchByItemData2(lngData)
        If i >= 0 Then m_Obj.SelectedIndex = i
        Return i
    End Function

    ''' <summary>
    ''' Returns -1 for Nothing or DBNull. Otherwise IndexOf is given a ValueObject built from a
    ''' placeholder caption and the data, so whether an item matches depends on how ValueObject
    ''' compares for equality.
    ''' </summary>
    Public Function SearchByItemData2(ByVal lngData As Object) As Integer
        Dim i As Integer = -1
        If IsNothing(lngData) Or IsNothing(lngData) Or IsDBNull(lngData) Then
            Dim sError As String
            sError = "缺少参数"
        Else
            With m_Obj
                i = m_Obj.Items.IndexOf(New ValueObject("无所谓", lngData))
            End With
        End If
        Return i
    End Function

    Public Function SearchByItemData(ByVal lngData As Object) As Integer
        Dim i As Integer
        i = Me.SearchByItemData2(lngData)
        Return i
    End Function

    Public Sub New(ByVal listObj As ComboBox)
        m_Obj = listObj
    End Sub
End Class
