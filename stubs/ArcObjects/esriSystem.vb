' Stand-in for ArcObjects' ESRI.ArcGIS.esriSystem: a set of objects walked with Reset and Next.
Namespace ESRI.ArcGIS.esriSystem

    ''' <summary>
    ''' Lacks the ArcObjects ISet members Count, Find, Remove and RemoveAll.
    ''' </summary>
    Public Interface ISet
        Sub Add(ByVal unk As Object)
        Sub Reset()
        Function [Next]() As Object
    End Interface

    Public Class [Set]
        Implements ISet

        Private ReadOnly m_items As New List(Of Object)
        Private ReadOnly m_walk As New Sequence(Of Object)(m_items)

        Public Sub Add(ByVal unk As Object) Implements ISet.Add
            If Not m_items.Contains(unk) Then m_items.Add(unk)
        End Sub

        Public Sub Reset() Implements ISet.Reset
            m_walk.Reset()
        End Sub

        Public Function [Next]() As Object Implements ISet.Next
            Return m_walk.NextItem()
        End Function
    End Class

End Namespace
