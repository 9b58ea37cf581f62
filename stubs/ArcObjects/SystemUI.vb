' Stand-in for ArcObjects' ESRI.ArcGIS.SystemUI: the command interface that ArcMap calls.
Namespace ESRI.ArcGIS.SystemUI

    Public Interface ICommand
        ReadOnly Property Bitmap() As Integer
        ReadOnly Property Caption() As String
        ReadOnly Property Category() As String
        ReadOnly Property Checked() As Boolean
        ReadOnly Property Enabled() As Boolean
        ReadOnly Property HelpContextID() As Integer
        ReadOnly Property HelpFile() As String
        ReadOnly Property Message() As String
        ReadOnly Property Name() As String
        ReadOnly Property Tooltip() As String
        Sub OnClick()
        Sub OnCreate(ByVal hook As Object)
    End Interface

End Namespace
