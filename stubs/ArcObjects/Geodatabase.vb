' Stand-in for ArcObjects' ESRI.ArcGIS.Geodatabase: feature classes, tables, rows and query filters.
Namespace ESRI.ArcGIS.Geodatabase

    Public Enum esriFieldType
        esriFieldTypeSmallInteger = 0
        esriFieldTypeInteger = 1
        esriFieldTypeSingle = 2
        esriFieldTypeDouble = 3
        esriFieldTypeString = 4
        esriFieldTypeDate = 5
        esriFieldTypeOID = 6
        esriFieldTypeGeometry = 7
    End Enum

    Public Interface IField
        ReadOnly Property Name() As String
        ReadOnly Property Type() As esriFieldType
    End Interface

    Public Interface IFields
        ReadOnly Property FieldCount() As Integer
        ReadOnly Property Field(ByVal index As Integer) As IField
        Function FindField(ByVal name As String) As Integer
    End Interface

    Public Interface IQueryFilter
        Property WhereClause() As String
    End Interface

    Public Interface IRowBuffer
        Property Value(ByVal index As Integer) As Object
    End Interface

    Public Interface IRow
        Inherits IRowBuffer
    End Interface

    Public Interface ICursor
        Function NextRow() As IRow
        Function InsertRow(ByVal buffer As IRowBuffer) As Object
        Sub Flush()
    End Interface

    Public Interface ITable
        ReadOnly Property Fields() As IFields
        ReadOnly Property OIDFieldName() As String
        Function Update(ByVal filter As IQueryFilter, ByVal recycling As Boolean) As ICursor
        Function Insert(ByVal useBuffering As Boolean) As ICursor
        Function CreateRowBuffer() As IRowBuffer
        Sub DeleteSearchedRows(ByVal filter As IQueryFilter)
    End Interface

    Public Interface IFeatureWorkspace
        Function OpenTable(ByVal name As String) As ITable
    End Interface

    Public Interface IWorkspaceFactory
        Function OpenFromFile(ByVal fileName As String, ByVal hWnd As Integer) As IFeatureWorkspace
    End Interface

    Public Interface IFeature
        ReadOnly Property Shape() As ESRI.ArcGIS.Geometry.IGeometry
        ''' <summary>
        ''' Here Value is read-only and IFeature inherits no row interface, while in ArcObjects
        ''' IFeature is an IRow whose Value can also be set.
        ''' </summary>
        ReadOnly Property Value(ByVal index As Integer) As Object
    End Interface

    ''' <summary>
    ''' Only NextFeature is declared here, while ArcObjects' feature cursor also updates, deletes
    ''' and flushes features.
    ''' </summary>
    Public Interface IFeatureCursor
        Function NextFeature() As IFeature
    End Interface

    Public Interface IFeatureClass
        ReadOnly Property ShapeType() As ESRI.ArcGIS.Geometry.esriGeometryType
        ReadOnly Property Fields() As IFields
        Function Update(ByVal filter As IQueryFilter, ByVal recycling As Boolean) As IFeatureCursor
        Function FeatureCount(ByVal filter As IQueryFilter) As Integer
    End Interface

    Public Class QueryFilter
        Implements IQueryFilter

        Public Property WhereClause() As String = "" Implements IQueryFilter.WhereClause
    End Class

    Public Class QueryFilterClass
        Inherits QueryFilter
    End Class

    Public Class Field
        Implements IField

        Private ReadOnly m_name As String
        Private ReadOnly m_type As esriFieldType

        Public Sub New(ByVal name As String, ByVal type As esriFieldType)
            m_name = name
            m_type = type
        End Sub

        Public ReadOnly Property Name() As String Implements IField.Name
            Get
                Return m_name
            End Get
        End Property

        Public ReadOnly Property Type() As esriFieldType Implements IField.Type
            Get
                Return m_type
            End Get
        End Property
    End Class

    Public Class Fields
        Implements IFields

        Private ReadOnly m_fields As IField()

        Public Sub New(ByVal ParamArray fields As IField())
            m_fields = fields
        End Sub

        Public ReadOnly Property FieldCount() As Integer Implements IFields.FieldCount
            Get
                Return m_fields.Length
            End Get
        End Property

        Public ReadOnly Property Field(ByVal index As Integer) As IField Implements IFields.Field
            Get
                Return m_fields(index)
            End Get
        End Property

        ''' <summary>The index of the field with that name, ignoring case, or -1.</summary>
        Public Function FindField(ByVal name As String) As Integer Implements IFields.FindField
            Return Array.FindIndex(m_fields, Function(f) String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    ''' <summary>A feature: its shape and one value for each field of its class.</summary>
    Public Class Feature
        Implements IFeature

        Private ReadOnly m_shape As ESRI.ArcGIS.Geometry.IGeometry
        Private ReadOnly m_values As Object()

        Public Sub New(ByVal shape As ESRI.ArcGIS.Geometry.IGeometry, ByVal values As Object())
            m_shape = shape
            m_values = values
        End Sub

        Public ReadOnly Property Shape() As ESRI.ArcGIS.Geometry.IGeometry Implements IFeature.Shape
            Get
                Return m_shape
            End Get
        End Property

        Public ReadOnly Property Value(ByVal index As Integer) As Object Implements IFeature.Value
            Get
                Return m_values(index)
            End Get
        End Property
    End Class

    ''' <summary>A feature class held in memory; the filters given to it are not applied.</summary>
    Public Class FeatureClass
        Implements IFeatureClass

        Public ReadOnly Features As New List(Of IFeature)
        Private ReadOnly m_shapeType As ESRI.ArcGIS.Geometry.esriGeometryType
        Private ReadOnly m_fields As IFields

        Public Sub New(ByVal shapeType As ESRI.ArcGIS.Geometry.esriGeometryType, ByVal fields As IFields)
            m_shapeType = shapeType
            m_fields = fields
        End Sub

        Public ReadOnly Property ShapeType() As ESRI.ArcGIS.Geometry.esriGeometryType Implements IFeatureClass.ShapeType
            Get
                Return m_shapeType
            End Get
        End Property

        Public ReadOnly Property Fields() As IFields Implements IFeatureClass.Fields
            Get
                Return m_fields
            End Get
        End Property

        ''' <summary>
        ''' Recycling is ignored as well. Each feature comes back as its own object, from a copy of
        ''' the list taken at this call, so features added later are not seen. In ArcObjects,
        ''' recycling True hands back one reused feature object on every NextFeature.
        ''' </summary>
        Public Function Update(ByVal filter As IQueryFilter, ByVal recycling As Boolean) As IFeatureCursor Implements IFeatureClass.Update
            Return New FeatureCursor(New Sequence(Of IFeature)(Features.ToArray()))
        End Function

        Public Function FeatureCount(ByVal filter As IQueryFilter) As Integer Implements IFeatureClass.FeatureCount
            Return Features.Count
        End Function

        Private Class FeatureCursor
            Implements IFeatureCursor

            Private ReadOnly m_walk As Sequence(Of IFeature)

            Public Sub New(ByVal walk As Sequence(Of IFeature))
                m_walk = walk
            End Sub

            Public Function NextFeature() As IFeature Implements IFeatureCursor.NextFeature
                Return m_walk.NextItem()
            End Function
        End Class
    End Class

End Namespace
