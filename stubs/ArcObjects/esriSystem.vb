' Stand-in for ArcObjects' ESRI.ArcGIS.esriSystem: a set of objects walked with Reset and Next.
Namespace ESRI.ArcGIS.esriSystem

    Public Interface ISet
        Sub Add(ByVal unk As Object)
        Sub Reset()
        Function [Next]() As Object
    End Interface

    Public Class [Set]
        Implements ISet

        Private ReadOnly m_items As New List(Of Object)
        Private m_index As Integer

        Public Sub Add(ByVal unk As Object) Implements ISet.Add
            If Not m_items.Contains(unk) Then m_items.Add(unk)
        End Sub

        Public Sub Reset() Implements ISet.Reset
            m_index = 0
        End Sub

        Public Function [Next]() As Object Implements ISet.Next
            If m_index >= m_items.Count Then Return Nothing
            m_index += 1
            Return m_items(m_index - 1)
        End Function
    End Class

End Namespace
