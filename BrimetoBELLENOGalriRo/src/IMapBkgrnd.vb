''' -----------------------------------------------------------------------------
''' Project:    GalriRo
''' Class:      IMapBkgrnd
''' -----------------------------------------------------------------------------
''' <summary>
''' Provides definitions for the map back ground interface.
''' </summary>
''' -----------------------------------------------------------------------------
Public Interface IMapBkgrnd


    ''' <summary>
    ''' Takes the drawing control together with an ItpsMapControl.Extents window, so a caller can
    ''' pass the result of getCurrentExtents or getFullExtents straight in.
    ''' </summary>
    Function createBackgroundVdf(ByVal VD As AxVDProLib5.AxVDPro, ByVal window As ItpsMapControl.Extents) As Integer


    Property ExportAllFields() As Boolean


    Property gridSize() As Double


    Property LayerList() As String()


    Property ApplicationPath() As String


    Event statusUpdate(ByVal sStatus As String)


    Property StatusMessage() As String


    Property TestPolylineMiddlePoint() As Boolean
End Interface
