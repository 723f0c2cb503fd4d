' Wraps an ArcGIS map control in a Windows Forms user control and exposes it through
' ItpsMapControl. Callers use it to load layer or map document files, read the full and visible
' extents, show, hide or delete layers by index, count features that intersect a window in named
' layers, and search one layer's attribute values. The three mouse handlers share gDragStatus: a
' press sets it, and the next move reads it, so a move never acts unless a press came first. The
' runtime is bound in the constructor before the designer code creates the ArcGIS controls.
Imports ESRI.ArcGIS
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Controls
Imports ESRI.ArcGIS.Carto
Imports System.Windows
Imports System.IO
Imports System.Diagnostics

Partial Public Class CyteTia
    Inherits System.Windows.Forms.UserControl
    Implements ItpsMapControl

    '/* Declarations */
    Dim gDragStatus As eDragStatus

    ''' <summary>
    ''' Drag state across one mouse press. StartDrag and Panning make only the first move of a press
    ''' act, because that move changes the state.
    ''' </summary>
    Private Enum eDragStatus
        NotDragging
        StartDrag
        Dragging
        Panning
    End Enum
    Public Sub New()

        MyBase.New()
        Trace.WriteLine("About to bind to ESRI Runtime")

        ' Binding has to come before InitializeComponent, because the ArcGIS controls it creates
        ' need a bound runtime. The product code is passed as a raw number cast to the enum.
        ESRI.ArcGIS.RuntimeManager.Bind(CType(100, ESRI.ArcGIS.ProductCode))

        Trace.WriteLine("Done")
        Trace.WriteLine("About to Intitialise mapcontrol")
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        Trace.WriteLine("Done")

    End Sub

    Public Function getLayerFilterList() As String Implements ItpsMapControl.getLayerFilterList
        ' File-dialog filter made of description|pattern pairs: layer files, map documents and all
        ' files.
        Return "Layer Files|*.lyr|Document Files|*.mxd|All Files|*.*"
    End Function
    Public Function getFullExtents() As ItpsMapControl.Extents Implements ItpsMapControl.getFullExtents


        Dim oEnv As ESRI.ArcGIS.Geometry.IEnvelope
        ' FullExtent covers all layers, whatever part of the map is currently shown.
        oEnv = Me.ESRIMAP.FullExtent

        Trace.WriteLine("ESRI Window=" & oEnv.LowerLeft.X.ToString & "," & oEnv.LowerLeft.Y.ToString & " ->" & oEnv.UpperRight.X.ToString & "," & oEnv.UpperRight.Y.ToString)
        Return New ItpsMapControl.Extents(oEnv.LowerLeft.X, oEnv.LowerLeft.Y, oEnv.UpperRight.X, oEnv.UpperRight.Y)


    End Function
    Public Function getCurrentExtents() As ItpsMapControl.Extents Implements ItpsMapControl.getCurrentExtents
        Trace.WriteLine("Checking Full Extents")

        getFullExtents()


        Dim oEnv As ESRI.ArcGIS.Geometry.IEnvelope
        ' Extent is the visible area, so it changes with zooming and panning, unlike FullExtent.
        oEnv = Me.ESRIMAP.Extent

        Trace.WriteLine("ESRI Current Window=" & oEnv.LowerLeft.X.ToString & "," & oEnv.LowerLeft.Y.ToString & " ->" & oEnv.UpperRight.X.ToString & "," & oEnv.UpperRight.Y.ToString)
        Return New ItpsMapControl.Extents(oEnv.LowerLeft.X, oEnv.LowerLeft.Y, oEnv.UpperRight.X, oEnv.UpperRight.Y)

    End Function


    Public Function getNumEntities(ByVal window As ItpsMapControl.Extents, ByVal sLayerlist() As String) As Integer Implements ItpsMapControl.getNumEntities


        Dim oSpFilter As ESRI.ArcGIS.Geodatabase.ISpatialFilter
        Dim oEnv As ESRI.ArcGIS.Geometry.IEnvelope
        Dim oLayer As ESRI.ArcGIS.Carto.ILayer
        Dim oFeatLayer As ESRI.ArcGIS.Carto.FeatureLayer
        Dim oTable As ESRI.ArcGIS.Geodatabase.ITable
        Dim oGrpLayer As ESRI.ArcGIS.Carto.GroupLayer
        Dim oComLayer As ESRI.ArcGIS.Carto.ICompositeLayer
        Dim iLayer As Integer
        Dim iSub As Integer
        Dim oLayerSub As ESRI.ArcGIS.Carto.FeatureLayer
        Dim otableSub As ESRI.ArcGIS.Geodatabase.ITable
        Dim lEntityCount As Integer

        oSpFilter = New ESRI.ArcGIS.Geodatabase.SpatialFilter

        oEnv = New ESRI.ArcGIS.Geometry.EnvelopeClass
        ' The window's xMin, yMin, xMax and yMax become the corners of the query envelope.
        oEnv.PutCoords(window.xMin, window.yMin, window.xMax, window.yMax)

        oSpFilter.Geometry = oEnv
        ' The window's coordinates are taken to be in the map's spatial reference.
        oSpFilter.Geometry.SpatialReference = Me.ESRIMAP.SpatialReference
        oSpFilter.SpatialRel = esriSpatialRelEnum.esriSpatialRelIntersects   'Spatial Filter based on intersection

        ' A Nothing array makes For Each throw. An entry that is Nothing or empty compares equal
        ' to Nothing in VB, so it is skipped.
        For Each sLayer As String In sLayerlist

            If sLayer <> Nothing Then
                Trace.WriteLine(sLayer)
                ' Every top-level layer with a matching name counts, and repeated names in the
                ' list count again. For example, {"Roads","Roads"} against one Roads layer with 5
                ' intersecting features returns 10.
                For iLayer = 0 To ESRIMAP.LayerCount - 1
                    oLayer = ESRIMAP.Layer(iLayer)

                    'Feature Layers or Graphic Layers and Arcview 3 FLayers=============================
                    If oLayer.Name = sLayer Then

                        Dim bFeature As Boolean
                        bFeature = False

                        If Not bFeature Then
                            Trace.WriteLine("About to cast to FeatureLayer")
                            oFeatLayer = TryCast(oLayer, ESRI.ArcGIS.Carto.FeatureLayer)
                            If Not (oFeatLayer Is Nothing) Then

                                Trace.WriteLine("About to cast to TABLE")
                                oTable = TryCast(oLayer, ESRI.ArcGIS.Geodatabase.ITable)
                                If Not (oTable Is Nothing) Then
                                    Trace.WriteLine("About to get Rowcount")
                                    If (oSpFilter Is Nothing) Then Trace.WriteLine("Filter is NOTHING")
                                    lEntityCount = lEntityCount + oTable.RowCount(oSpFilter)
                                End If
                                ' Set even when the table cast fails, so a feature layer is never
                                ' also treated as a group.
                                bFeature = True

                            End If
                        End If

                        'GroupLayers==========================================================
                        If Not bFeature Then
                            oGrpLayer = TryCast(oLayer, ESRI.ArcGIS.Carto.GroupLayer)
                            ' Only direct feature-layer children of the group are counted, and all of them
                            ' count regardless of their own names; other kinds of child are skipped.
                            If Not (oGrpLayer Is Nothing) Then
                                oComLayer = TryCast(oGrpLayer, ESRI.ArcGIS.Carto.ICompositeLayer)

                                For iSub = 0 To oComLayer.Count - 1
                                    ' A child that is not a feature layer gives Nothing here, and
                                    ' the table cast below then gives Nothing too.
                                    oLayerSub = TryCast(oComLayer.Layer(iSub), ESRI.ArcGIS.Carto.FeatureLayer)
                                    otableSub = TryCast(oLayerSub, ESRI.ArcGIS.Geodatabase.ITable)
                                    If Not (otableSub Is Nothing) Then
                                        lEntityCount = lEntityCount + otableSub.RowCount(oSpFilter)
                                    End If
                                Next

                            End If
                            bFeature = True
                        End If
                    End If
                Next
            End If

        Next sLayer
        ' The count starts at zero, so an empty list or no matching layer returns 0.
        Return lEntityCount

    End Function
    Public Function BellenoGetMapControl() As ESRI.ArcGIS.Controls.AxMapControl Implements ItpsMapControl.BellenoGetMapControl
        Return Me.ESRIMAP
    End Function
    Public Function layerCount() As Integer Implements ItpsMapControl.layerCount
        Return ESRIMAP.LayerCount
    End Function
    Public Sub showHelpInfo() Implements ItpsMapControl.showHelpInfo

        Me.AxLicenseControl1.ShowPropertyPages()
        Me.AxLicenseControl1.ShowStatusDialog()
    End Sub
    Public Sub addLayerFromFile(ByVal sFile As String) Implements ItpsMapControl.addLayerFromFile
        Dim oSpRef As ESRI.ArcGIS.Geometry.ISpatialReference

        ' The comparison ignores case. A path without an extension gives an empty string and is
        ' added as a layer.
        If Path.GetExtension(sFile).ToLower = ".mxd" Then
            Me.ESRIMAP.LoadMxFile(sFile)
        Else
            Me.ESRIMAP.AddLayerFromFile(sFile)
        End If

        ' Zooms to everything loaded, so the new content is visible.
        Me.ESRIMAP.Extent = Me.ESRIMAP.FullExtent
        oSpRef = Me.ESRIMAP.SpatialReference

        Trace.WriteLine("Spatial Ref=" & oSpRef.Abbreviation & " " & oSpRef.Name)

        Trace.WriteLine(oSpRef.Alias)

        Trace.WriteLine(oSpRef.ToString)

    End Sub
    Public Function getLayerName(ByVal index As Integer) As String Implements ItpsMapControl.getLayerName
        ' Indexes are zero-based, from 0 to layerCount - 1. Visible and deleteLayer use the same
        ' indexes.
        Return ESRIMAP.Layer(index).Name
    End Function
    ''' <summary>
    ''' As the default property, ctl(i) reads or sets the visibility of layer i.
    ''' </summary>
    Default Public Property Visible(ByVal index As Integer) As Boolean Implements ItpsMapControl.LayerVisibility
        Get
            Return ESRIMAP.Layer(index).Visible
        End Get
        Set(ByVal value As Boolean)
            ESRIMAP.Layer(index).Visible = value
        End Set
    End Property

    Public Sub deleteLayer(ByVal index As Integer) Implements ItpsMapControl.deleteLayer
        ' Later layers move down one index after a deletion.
        ESRIMAP.DeleteLayer(index)
    End Sub
    ''' <summary>
    ''' Returns the value of field sField of each feature of the feature layer sLayer whose value
    ''' contains sSearch, ignoring case, in the layer's order. With bPanToFirstResult the view is
    ''' centred on the first result, keeping its size.
    ''' </summary>
    Public Function search(ByVal sLayer As String, ByVal sField As String, ByVal sSearch As String, ByVal bPanToFirstResult As Boolean) As String() Implements ItpsMapControl.search
        Dim oTable As ESRI.ArcGIS.Geodatabase.ITable
        Dim oCursor As ESRI.ArcGIS.Geodatabase.ICursor
        Dim oRow As ESRI.ArcGIS.Geodatabase.IRow
        Dim oFirst As ESRI.ArcGIS.Geometry.IEnvelope = Nothing
        Dim oEnv As ESRI.ArcGIS.Geometry.IEnvelope
        Dim iLayer As Integer
        Dim iField As Integer
        Dim sValue As String
        Dim dX As Double
        Dim dY As Double
        Dim sResults As New List(Of String)

        For iLayer = 0 To ESRIMAP.LayerCount - 1
            oTable = TryCast(ESRIMAP.Layer(iLayer), ESRI.ArcGIS.Carto.FeatureLayer)
            ' A same-named layer that is not a feature layer is passed over. Only the first
            ' matching feature layer is searched, and the Exit For below stops the loop there.
            If ESRIMAP.Layer(iLayer).Name = sLayer AndAlso Not (oTable Is Nothing) Then
                iField = oTable.FindField(sField)
                ' A field that is not found leaves the results empty, so an empty array is
                ' returned.
                If iField >= 0 Then
                    ' A Nothing filter returns every row. The non-recycling cursor gives a
                    ' separate row object on each NextRow.
                    oCursor = oTable.Search(Nothing, False)
                    oRow = oCursor.NextRow
                    Do Until oRow Is Nothing
                        sValue = CStr(oRow.Value(iField))
                        ' An empty search string is found at index 0, so every row matches.
                        If sValue.IndexOf(sSearch, StringComparison.OrdinalIgnoreCase) >= 0 Then
                            ' Only the first match's extent is kept, for panning.
                            If oFirst Is Nothing Then oFirst = CType(oRow, ESRI.ArcGIS.Geodatabase.IFeature).Extent
                            sResults.Add(sValue)
                        End If
                        oRow = oCursor.NextRow
                    Loop
                End If
                Exit For
            End If
        Next

        If bPanToFirstResult AndAlso Not (oFirst Is Nothing) Then
            oEnv = ESRIMAP.Extent
            ' Shift equals the feature's centre minus the view's centre. For a view of
            ' (0,0)-(100,50) and a feature at (200,80)-(210,90): dX=(410-100)/2=155 and
            ' dY=(170-50)/2=60, giving a view of (155,60)-(255,110) centred on (205,85).
            dX = (oFirst.LowerLeft.X + oFirst.UpperRight.X - oEnv.LowerLeft.X - oEnv.UpperRight.X) / 2
            dY = (oFirst.LowerLeft.Y + oFirst.UpperRight.Y - oEnv.LowerLeft.Y - oEnv.UpperRight.Y) / 2
            oEnv.PutCoords(oEnv.LowerLeft.X + dX, oEnv.LowerLeft.Y + dY, oEnv.UpperRight.X + dX, oEnv.UpperRight.Y + dY)
            ESRIMAP.Extent = oEnv
        End If
        Return sResults.ToArray

    End Function
    ''' <summary>
    ''' Same control as BellenoGetMapControl, but outside the interface.
    ''' </summary>
    Public Function getEsriMapControl() As ESRI.ArcGIS.Controls.AxMapControl
        Return ESRIMAP
    End Function

    Private Sub ESRIMap_OnMouseDown(ByVal sender As Object, ByVal e As ESRI.ArcGIS.Controls.IMapControlEvents2_OnMouseDownEvent) Handles ESRIMAP.OnMouseDown
        gDragStatus = eDragStatus.NotDragging

        ' ArcGIS button flags: 1 is left, 2 is right and 4 is middle. A middle press pans straight
        ' away, and Pan follows the mouse until it is released.
        Select Case e.button
            Case 1
                gDragStatus = eDragStatus.StartDrag
            Case 2
                gDragStatus = eDragStatus.Panning
            Case 4
                ESRIMAP.Pan()
        End Select

    End Sub

    Private Sub ESRIMap_OnMouseMove(ByVal sender As Object, ByVal e As ESRI.ArcGIS.Controls.IMapControlEvents2_OnMouseMoveEvent) Handles ESRIMAP.OnMouseMove
        Select Case e.button
            Case 1
                If gDragStatus = eDragStatus.StartDrag Then
                    gDragStatus = eDragStatus.StartDrag
                    ' TrackRectangle lets the user drag out a rectangle and returns it, and the
                    ' view zooms to that rectangle. Setting Dragging afterwards stops later moves
                    ' in the same press from starting another one.
                    ESRIMAP.Extent = ESRIMAP.TrackRectangle
                    gDragStatus = eDragStatus.Dragging
                End If
            Case 2
                If gDragStatus = eDragStatus.Panning Then
                    ' The state is reset before panning, so a right press pans only once.
                    gDragStatus = eDragStatus.NotDragging
                    ESRIMAP.Pan()
                End If
        End Select
    End Sub
    Private Sub ESRIMap_OnMouseUp(ByVal sender As Object, ByVal e As ESRI.ArcGIS.Controls.IMapControlEvents2_OnMouseUpEvent) Handles ESRIMAP.OnMouseUp
        Dim pEnv As IEnvelope
        Select Case e.button
            Case 2
                pEnv = ESRIMAP.Extent
                ' Doubles the width and height about the centre, for example 100x50 to 200x100.
                ' Every right release zooms out, including one that ends a pan, because the state
                ' is not checked.
                pEnv.Expand(2, 2, True)
                ESRIMAP.Extent = pEnv
        End Select

    End Sub

End Class
