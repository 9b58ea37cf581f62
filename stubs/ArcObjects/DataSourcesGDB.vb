' Stand-in for ArcObjects' ESRI.ArcGIS.DataSourcesGDB: the personal geodatabase. There is no
' Microsoft Access here, so a geodatabase is a System.Data DataSet stored at its path as XML with
' its schema. Rows are kept for real: each delete, each row inserted unbuffered and each Flush of a
' buffered insert cursor writes the file; rows a buffered cursor holds are not written until then.
Imports System.Text.RegularExpressions
Imports ESRI.ArcGIS.Geodatabase

Namespace ESRI.ArcGIS.DataSourcesGDB

    Public Class AccessWorkspaceFactory
        Implements IWorkspaceFactory

        Public Function OpenFromFile(ByVal fileName As String, ByVal hWnd As Integer) As IFeatureWorkspace Implements IWorkspaceFactory.OpenFromFile
            Dim data As New DataSet
            data.ReadXml(fileName, XmlReadMode.ReadSchema)
            Return New Workspace(data, fileName)
        End Function

        Private Class Workspace
            Implements IFeatureWorkspace

            Private ReadOnly m_data As DataSet
            Private ReadOnly m_path As String

            Public Sub New(ByVal data As DataSet, ByVal path As String)
                m_data = data
                m_path = path
            End Sub

            Public Function OpenTable(ByVal name As String) As ITable Implements IFeatureWorkspace.OpenTable
                If Not m_data.Tables.Contains(name) Then Throw New ArgumentException("Table not found: " & name)
                Return New Table(m_data.Tables(name), Sub() m_data.WriteXml(m_path, XmlWriteMode.WriteSchema))
            End Function
        End Class

        Private Class Table
            Implements ITable

            Private ReadOnly m_table As DataTable
            Private ReadOnly m_save As Action
            Private ReadOnly m_fields As IFields

            Public Sub New(ByVal table As DataTable, ByVal save As Action)
                m_table = table
                m_save = save
                Dim fields As New List(Of IField)
                For Each column As DataColumn In table.Columns
                    fields.Add(New Field(column.ColumnName, FieldType(column)))
                Next
                m_fields = New Fields(fields.ToArray())
            End Sub

            Private Function FieldType(ByVal column As DataColumn) As esriFieldType
                If column.ColumnName = OIDFieldName Then Return esriFieldType.esriFieldTypeOID
                Select Case Type.GetTypeCode(column.DataType)
                    Case TypeCode.Int16 : Return esriFieldType.esriFieldTypeSmallInteger
                    Case TypeCode.Int32 : Return esriFieldType.esriFieldTypeInteger
                    Case TypeCode.Single : Return esriFieldType.esriFieldTypeSingle
                    Case TypeCode.Double : Return esriFieldType.esriFieldTypeDouble
                    Case TypeCode.DateTime : Return esriFieldType.esriFieldTypeDate
                    Case Else : Return esriFieldType.esriFieldTypeString
                End Select
            End Function

            Public ReadOnly Property Fields() As IFields Implements ITable.Fields
                Get
                    Return m_fields
                End Get
            End Property

            ''' <summary>
            ''' This is always OBJECTID here, whereas ArcObjects reports the table's actual OID
            ''' field name.
            ''' </summary>
            Public ReadOnly Property OIDFieldName() As String Implements ITable.OIDFieldName
                Get
                    Return "OBJECTID"
                End Get
            End Property

            Public Function Update(ByVal filter As IQueryFilter, ByVal recycling As Boolean) As ICursor Implements ITable.Update
                ' recycling is ignored. NextRow copies each DataRow into a fresh RowBuffer,
                ' whereas ArcObjects reuses one row object when recycling is true.
                Return New Cursor(Me, m_table.Select(Where(filter)), False)
            End Function

            Public Function Insert(ByVal useBuffering As Boolean) As ICursor Implements ITable.Insert
                Return New Cursor(Me, New DataRow() {}, useBuffering)
            End Function

            Public Function CreateRowBuffer() As IRowBuffer Implements ITable.CreateRowBuffer
                Return New RowBuffer(m_table.Columns.Count)
            End Function

            Public Sub DeleteSearchedRows(ByVal filter As IQueryFilter) Implements ITable.DeleteSearchedRows
                For Each row As DataRow In m_table.Select(Where(filter))
                    row.Delete()
                Next
                m_table.AcceptChanges()
                m_save()
            End Sub

            ''' <summary>The filter's WhereClause in the DataSet expression language: cstr(x) becomes a Convert to String.</summary>
            Private Function Where(ByVal filter As IQueryFilter) As String
                If filter Is Nothing Then Return ""
                ' Only cstr calls with no nested parentheses are rewritten. Other Access SQL
                ' functions reach the DataSet expression parser unchanged.
                Return Regex.Replace(filter.WhereClause, "cstr\(([^()]*)\)", "Convert($1, 'System.String')", RegexOptions.IgnoreCase)
            End Function

            Public Function InsertRow(ByVal buffer As IRowBuffer, ByVal buffered As Boolean) As Object
                Dim row As DataRow = m_table.NewRow()
                For i As Integer = 0 To m_table.Columns.Count - 1
                    row(i) = If(buffer.Value(i), DBNull.Value)
                Next
                Dim oid As Integer = 1
                ' The OID is the table's current maximum plus one, or 1 for an empty table, rather
                ' than a value assigned by the database.
                If m_table.Rows.Count > 0 Then oid = CInt(m_table.Compute("Max(" & OIDFieldName & ")", "")) + 1
                row(OIDFieldName) = oid
                m_table.Rows.Add(row)
                ' A buffered row joins the in-memory table at once, so later cursors and deletes
                ' in the same session see it before Flush. Only the file write waits.
                m_table.AcceptChanges()
                If Not buffered Then Save()
                Return oid
            End Function

            Public Sub Save()
                m_save()
            End Sub
        End Class

        Private Class Cursor
            Implements ICursor

            Private ReadOnly m_table As Table
            Private ReadOnly m_rows As Sequence(Of DataRow)
            Private ReadOnly m_buffered As Boolean

            Public Sub New(ByVal table As Table, ByVal rows As DataRow(), ByVal buffered As Boolean)
                m_table = table
                m_rows = New Sequence(Of DataRow)(rows)
                m_buffered = buffered
            End Sub

            Public Function NextRow() As IRow Implements ICursor.NextRow
                Dim data As DataRow = m_rows.NextItem()
                If data Is Nothing Then Return Nothing
                Dim row As New RowBuffer(data.ItemArray.Length)
                data.ItemArray.CopyTo(row.Values, 0)
                Return row
            End Function

            Public Function InsertRow(ByVal buffer As IRowBuffer) As Object Implements ICursor.InsertRow
                Return m_table.InsertRow(buffer, m_buffered)
            End Function

            Public Sub Flush() Implements ICursor.Flush
                m_table.Save()
            End Sub
        End Class

        Private Class RowBuffer
            Implements IRow

            Public ReadOnly Values As Object()

            Public Sub New(ByVal count As Integer)
                ReDim Values(count - 1)
            End Sub

            Public Property Value(ByVal index As Integer) As Object Implements IRowBuffer.Value
                Get
                    Return Values(index)
                End Get
                Set(ByVal value As Object)
                    Values(index) = value
                End Set
            End Property
        End Class
    End Class

End Namespace
