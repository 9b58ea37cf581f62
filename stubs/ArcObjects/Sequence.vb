' The walk of the ArcObjects stand-ins' enumerations: Reset starts again, each next item until Nothing.
Friend Class Sequence(Of T As Class)

    Private ReadOnly m_items As IList(Of T)
    Private m_index As Integer

    Public Sub New(ByVal items As IList(Of T))
        m_items = items
    End Sub

    Public Sub Reset()
        m_index = 0
    End Sub

    Public Function NextItem() As T
        If m_index >= m_items.Count Then Return Nothing
        m_index += 1
        Return m_items(m_index - 1)
    End Function

End Class
