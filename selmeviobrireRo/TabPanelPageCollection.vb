''' <summary>
''' Page集合
''' </summary>
Partial Public Class TabPanelPageCollection
    Implements IList

#Region "Member Variables"

    ''' <summary>
    ''' Backing list of pages. m_Parent is the one panel this collection belongs to.
    ''' </summary>
    Private m_List As ArrayList = Nothing
    Private m_Parent As TabPanel = Nothing

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Friend: only code in this assembly creates a collection, and each collection is bound to one
    ''' parent panel.
    ''' </summary>
    Friend Sub New(ByVal parent As TabPanel)
        m_List = New ArrayList()
        m_Parent = parent
    End Sub

#End Region

#Region "IList Members"

    Private Function IListAdd(ByVal value As [Object]) As Integer Implements IList.Add
        Return Add(value)
    End Function

    Private Function IListContains(ByVal value As [Object]) As Boolean Implements IList.Contains
        Return m_List.Contains(value)
    End Function

    Private Function IListIndexOf(ByVal value As [Object]) As Integer Implements IList.IndexOf
        Return m_List.IndexOf(value)
    End Function

    ''' <summary>
    ''' Removing by index closes that page rather than deleting the list entry here.
    ''' </summary>
    Public Sub RemoveAt(ByVal index As Integer) Implements IList.RemoveAt
        Page(index).Close()
    End Sub

#End Region

#Region "IList Members"

    Public Overloads Sub Insert(ByVal index As Integer, ByVal value As [Object]) Implements IList.Insert
        m_List.Insert(index, value)
        m_Parent.PageAdded(value)

    End Sub


    Public ReadOnly Property IsFixedSize() As Boolean Implements IList.IsFixedSize
        Get
            Return False
        End Get
    End Property


    Public ReadOnly Property IsReadOnly() As Boolean Implements IList.IsReadOnly
        Get
            Return False
        End Get
    End Property

    Private Property IListItem(ByVal index As Integer) As [Object] Implements IList.Item
        Get
            Return m_List(index)
        End Get
        Set(ByVal value As [Object])
            RemoveAt(index)
            Insert(index, value)
        End Set
    End Property

    Private Sub Remove(ByVal value As [Object]) Implements IList.Remove
        If m_List.Contains(value) Then RemoveAt(m_List.IndexOf(value))
    End Sub


    ''' <summary>
    ''' Runs once per type, before first use.
    ''' </summary>
    Shared Sub New()
        Program.Startup()

    End Sub
#End Region

End Class
