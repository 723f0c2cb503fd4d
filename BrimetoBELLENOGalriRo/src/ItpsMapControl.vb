''' <summary>
''' Declares the map-control operations the rest of the program relies on: layers addressed by
''' integer index, a nested Extents rectangle, entity counting, layer search and access to the
''' underlying ArcGIS control. The Extents returned by getCurrentExtents or getFullExtents can be
''' passed directly to getNumEntities.
''' </summary>
Public Interface ItpsMapControl
    Function layerCount() As Integer
    Function getLayerName(ByVal index As Integer) As String

    ''' <summary>
    ''' As the default property, it lets an implementing instance be indexed directly, e.g. ctrl(2)
    ''' = False.
    ''' </summary>
    Default Property LayerVisibility(ByVal index As Integer) As Boolean
    Sub addLayerFromFile(ByVal sFile As String)
    Sub deleteLayer(ByVal index As Integer)
    Sub showHelpInfo()

    ''' <summary>
    ''' A mutable rectangle with public fields; the parameterless constructor leaves all four bounds
    ''' at zero.
    ''' </summary>
    Class Extents
        Public xMin As Double
        Public yMin As Double
        Public xMax As Double
        Public yMax As Double

        Public Sub New()
        End Sub

        Public Sub New(ByVal xMin As Double, ByVal yMin As Double, ByVal xMax As Double, ByVal yMax As Double)
            ' Me. is required because the parameters shadow the fields of the same name; without
            ' it only the parameters would be assigned.
            Me.xMin = xMin
            Me.yMin = yMin
            Me.xMax = xMax
            Me.yMax = yMax
        End Sub
    End Class

    Function getCurrentExtents() As Extents
    Function getFullExtents() As Extents
    Function getNumEntities(ByVal window As Extents, ByVal sLayerList() As String) As Integer
    Function getLayerFilterList() As String
    Function search(ByVal sLayer As String, ByVal sField As String, ByVal sSearch As String, ByVal bPanToFirstResult As Boolean) As String()
    Function BellenoGetMapControl() As ESRI.ArcGIS.Controls.AxMapControl

End Interface
