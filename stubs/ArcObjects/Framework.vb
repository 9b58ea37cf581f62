' Stand-in for ArcObjects' ESRI.ArcGIS.Framework: the ArcMap application, its status bar and mouse cursor.
Namespace ESRI.ArcGIS.Framework

    Public Interface IApplication
        ReadOnly Property Document() As Object
        ReadOnly Property StatusBar() As IStatusBar
    End Interface

    Public Interface IStatusBar
        Property Message(ByVal pane As Integer) As String
    End Interface

    Public Interface IMouseCursor
        Sub SetCursor(ByVal cursor As Object)
    End Interface

    ''' <summary>The mouse cursor of the host; a cursor set here has nothing to show.</summary>
    Public Class MouseCursorClass
        Implements IMouseCursor

        Public Sub SetCursor(ByVal cursor As Object) Implements IMouseCursor.SetCursor
        End Sub
    End Class

    ''' <summary>The application that hands itself to a command's OnCreate: ArcMap with one document.</summary>
    Public Class Application
        Implements IApplication, ESRI.ArcGIS.ArcMapUI.IMxApplication

        Private ReadOnly m_document As ESRI.ArcGIS.ArcMapUI.MxDocument
        Private ReadOnly m_statusBar As New StatusBar

        Public Sub New(ByVal map As ESRI.ArcGIS.Carto.Map)
            m_document = New ESRI.ArcGIS.ArcMapUI.MxDocument(map)
        End Sub

        Public ReadOnly Property Document() As Object Implements IApplication.Document
            Get
                Return m_document
            End Get
        End Property

        Public ReadOnly Property StatusBar() As IStatusBar Implements IApplication.StatusBar
            Get
                Return m_statusBar
            End Get
        End Property
    End Class

    ''' <summary>The status bar: it prints each message and keeps them all, in order.</summary>
    Public Class StatusBar
        Implements IStatusBar

        Public ReadOnly Messages As New List(Of String)

        Public Property Message(ByVal pane As Integer) As String Implements IStatusBar.Message
            Get
                Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
            End Get
            Set(ByVal value As String)
                Messages.Add(value)
                Console.WriteLine("[status bar] " & value)
            End Set
        End Property
    End Class

End Namespace
