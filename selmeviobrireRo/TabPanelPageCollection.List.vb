Partial Public Class TabPanelPageCollection

    Public ReadOnly Property Count() As Integer Implements ICollection.Count
        Get
            Return m_List.Count
        End Get
    End Property

    Public ReadOnly Property Page(ByVal index As Integer) As TabPanelPage
        Get
            ' This has no range check, unlike the default Item, which returns Nothing for an index
            ' such as -1 or Count.
            Return DirectCast(m_List(index), TabPanelPage)
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As TabPanelPage
        Get
            If index < 0 OrElse index >= m_List.Count Then Return Nothing
            Return Page(index)
        End Get
    End Property

    ''' <summary>Adds the page, shows its form in the host panel and selects it.</summary>
    Public Function Add(ByVal page As TabPanelPage) As Integer
        ' The page is in the list before PageAdded runs, so it can be selected at once.
        Dim index As Integer = m_List.Add(page)
        m_Parent.PageAdded(page)
        Return index
    End Function

    ''' <summary>Takes the page out of the list; the panel selects a neighbour.</summary>
    Friend Sub RemovePage(ByVal page As TabPanelPage)
        Dim index As Integer = m_List.IndexOf(page)
        ' A page that is no longer in the list is ignored, so a second removal of the same page
        ' does nothing.
        If index < 0 Then Return
        m_List.RemoveAt(index)
        ' The list shrinks first, so PageRemoved sees the new Count when it picks the neighbour to
        ' select.
        m_Parent.PageRemoved(index)
    End Sub

    ''' <summary>Closes every page.</summary>
    Public Sub Clear() Implements IList.Clear
        ' The loop goes backwards, so each RemoveAt leaves the lower indexes still to be removed
        ' unchanged.
        For i As Integer = m_List.Count - 1 To 0 Step -1
            RemoveAt(i)
        Next
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return m_List.GetEnumerator()
    End Function

    Public Sub CopyTo(ByVal array As Array, ByVal index As Integer) Implements ICollection.CopyTo
        m_List.CopyTo(array, index)
    End Sub

    Public ReadOnly Property IsSynchronized() As Boolean Implements ICollection.IsSynchronized
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property SyncRoot() As Object Implements ICollection.SyncRoot
        Get
            Return m_List.SyncRoot
        End Get
    End Property

End Class
