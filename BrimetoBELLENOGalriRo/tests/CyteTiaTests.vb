Imports Brimeto.BELLENO.GalriRo

Public Class CyteTiaTests

    ''' <summary>
    ''' Sample files are looked up in a "sample" folder under the test run's base directory.
    ''' </summary>
    Private ReadOnly sSample As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample")

    ''' <summary>
    ''' A CyteTia on a shown form, as a host has it, with the sample map document loaded.
    ''' </summary>
    Private Function NewMap(Optional ByVal bLoad As Boolean = True) As CyteTia
        ' The control sits on a shown form, as a host would place it. The drag tests below read
        ' its client size from that form.
        Dim oForm As New Form
        Dim ctl As New CyteTia
        oForm.Controls.Add(ctl)
        oForm.Show()
        ' Passing False gives an empty map, so a test can load its own files.
        If bLoad Then ctl.addLayerFromFile(Path.Combine(sSample, "city.mxd"))
        Return ctl
    End Function

    Private Sub AssertExtents(ByVal expected() As Double, ByVal e As ItpsMapControl.Extents)
        ' Extents are compared as one array in xMin, yMin, xMax, yMax order.
        Assert.Equal(expected, New Double() {e.xMin, e.yMin, e.xMax, e.yMax})
    End Sub

    ''' <summary>
    ''' Sends a mouse event to the map control as its window would.
    ''' </summary>
    Private Sub Mouse(ByVal ctl As CyteTia, ByVal sEvent As String, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        ' Reflection calls the protected Control.OnMouseDown, OnMouseMove or OnMouseUp on the
        ' inner map control, so sEvent must be "Down", "Move" or "Up".
        GetType(Control).GetMethod("OnMouse" & sEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(ctl.getEsriMapControl, New Object() {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    <Fact>
    Public Sub LoadsLayerFilesAndMapDocuments()
        ' The control is typed as ItpsMapControl, so these calls are made through that type.
        Dim ctl As ItpsMapControl = NewMap(False)
        ' The layer added last ends up at index 0.
        ctl.addLayerFromFile(Path.Combine(sSample, "parks.lyr"))
        ctl.addLayerFromFile(Path.Combine(sSample, "roads.lyr"))
        Assert.Equal(2, ctl.layerCount)
        Assert.Equal("roads", ctl.getLayerName(0))
        AssertExtents(New Double() {0, 0, 1000, 500}, ctl.getCurrentExtents)

        ' An upper-case copy checks that the .MXD extension is recognised regardless of case.
        ' Loading the document replaces the two layers instead of adding to them.
        File.Copy(Path.Combine(sSample, "city.mxd"), Path.Combine(sSample, "CITY.MXD"), True)
        ctl.addLayerFromFile(Path.Combine(sSample, "CITY.MXD"))
        Assert.Equal(New String() {"roads", "Places"}, New String() {ctl.getLayerName(0), ctl.getLayerName(1)})
        Assert.Equal(2, ctl.layerCount)
    End Sub

    <Fact>
    Public Sub ReadsSetsAndDeletesLayers()
        Dim ctl As ItpsMapControl = NewMap()
        ' The default property holds one Boolean per layer index.
        Assert.True(ctl(1))
        ctl(1) = False
        Assert.False(ctl(1))
        Assert.True(ctl(0))
        ctl.deleteLayer(0)
        Assert.Equal(1, ctl.layerCount)
        Assert.Equal("Places", ctl.getLayerName(0))
        ' After the delete, the former layer 1 moves to index 0 and keeps its False value.
        Assert.False(ctl(0))
    End Sub

    <Fact>
    Public Sub ReportsFullAndCurrentExtents()
        Dim ctl As CyteTia = NewMap()
        ' Panning to the match keeps the 1000 by 500 size but centres the view at (800, 490),
        ' leaving the full extent unchanged.
        ctl.search("roads", "NAME", "station", True)
        AssertExtents(New Double() {0, 0, 1000, 500}, ctl.getFullExtents)
        AssertExtents(New Double() {300, 240, 1300, 740}, ctl.getCurrentExtents)
    End Sub

    <Fact>
    Public Sub CountsFeaturesTouchingTheWindow()
        Dim ctl As ItpsMapControl = NewMap()
        Dim window As New ItpsMapControl.Extents(0, 0, 100, 100)
        ' High Street; Town Hall and Victoria Park, which touches the window's corner, of the group.
        Assert.Equal(3, ctl.getNumEntities(window, New String() {"roads", Nothing, "", "Places"}))
        ' "parks" and "nothing" are not layers of the loaded document, so only the roads feature
        ' counts.
        Assert.Equal(1, ctl.getNumEntities(window, New String() {"roads", "parks", "nothing"}))
        Assert.Equal(7, ctl.getNumEntities(ctl.getFullExtents, New String() {"roads", "Places"}))
    End Sub

    <Fact>
    Public Sub SearchesAFieldAndPansToTheFirstResult()
        Dim ctl As ItpsMapControl = NewMap()
        ' Matching ignores case and finds substrings. With the last argument False, the extent
        ' stays put.
        Assert.Equal(New String() {"Mill Road", "Station Road"}, ctl.search("roads", "NAME", "ROAD", False))
        AssertExtents(New Double() {0, 0, 1000, 500}, ctl.getCurrentExtents)
        Assert.Equal(New String() {"High Street"}, ctl.search("roads", "NAME", "high", True))
        ' The view is centred on High Street at (200, 10).
        AssertExtents(New Double() {-300, -240, 700, 260}, ctl.getCurrentExtents)
        Assert.Empty(ctl.search("roads", "TYPE", "road", True))
        Assert.Empty(ctl.search("Places", "NAME", "Park", True))
        Assert.Empty(ctl.search("rivers", "NAME", "", True))
        ' Empty searches leave the view where the last pan put it.
        AssertExtents(New Double() {-300, -240, 700, 260}, ctl.getCurrentExtents)
    End Sub

    <Fact>
    Public Sub LeftDragZoomsInAndRightClickZoomsOut()
        Dim ctl As CyteTia = NewMap()
        Dim oSize As Drawing.Size = ctl.getEsriMapControl.ClientSize
        Mouse(ctl, "Down", MouseButtons.Left, 0, 0)
        Mouse(ctl, "Move", MouseButtons.Left, oSize.Width \ 2, oSize.Height \ 4)
        Mouse(ctl, "Move", MouseButtons.Left, oSize.Width, oSize.Height)
        Mouse(ctl, "Up", MouseButtons.Left, oSize.Width, oSize.Height)
        ' The zoom box runs from the Down point to the first Move, not the Up point. With a 200 by
        ' 100 client, xMax is 500 and yMin is 375, because screen y grows downward.
        Dim dXMax As Double = 1000.0 * (oSize.Width \ 2) / oSize.Width
        Dim dYMin As Double = 500 - 500.0 * (oSize.Height \ 4) / oSize.Height
        AssertExtents(New Double() {0, dYMin, dXMax, 500}, ctl.getCurrentExtents)

        Mouse(ctl, "Down", MouseButtons.Right, 5, 5)
        Mouse(ctl, "Up", MouseButtons.Right, 5, 5)
        ' A right click doubles width and height about the same centre. From 0..500 by 375..500
        ' the view becomes -250..750 by 312.5..562.5.
        AssertExtents(New Double() {-dXMax / 2, dYMin - (500 - dYMin) / 2, dXMax * 1.5, 500 + (500 - dYMin) / 2}, ctl.getCurrentExtents)
    End Sub

    <Fact>
    Public Sub MiddleDragPansAndRightDragPansThenZoomsOut()
        Dim ctl As CyteTia = NewMap()
        Dim oSize As Drawing.Size = ctl.getEsriMapControl.ClientSize
        Mouse(ctl, "Down", MouseButtons.Middle, oSize.Width, 0)
        Mouse(ctl, "Move", MouseButtons.Middle, 0, oSize.Height)
        Mouse(ctl, "Up", MouseButtons.None, 0, oSize.Height)
        ' Dragging across the whole client moves the view by one full extent, and the pan ends
        ' even with no button reported on Up.
        AssertExtents(New Double() {1000, 500, 2000, 1000}, ctl.getCurrentExtents)

        Mouse(ctl, "Down", MouseButtons.Right, 0, oSize.Height)
        Mouse(ctl, "Move", MouseButtons.Right, oSize.Width, 0)
        Mouse(ctl, "Move", MouseButtons.Right, oSize.Width, oSize.Height)
        Mouse(ctl, "Up", MouseButtons.Right, oSize.Width, oSize.Height)
        ' Each Move pans, moving the centre from (1500, 750) to (500, 250) and then to (500, 750).
        ' Up then doubles the size to 2000 by 1000.
        AssertExtents(New Double() {-500, 250, 1500, 1250}, ctl.getCurrentExtents)
    End Sub

    <Fact>
    Public Sub HandsTheHostItsFilterHelpAndMapControl()
        Dim ctl As CyteTia = NewMap()
        Assert.Contains("|*.mxd", ctl.getLayerFilterList)
        Assert.Same(ctl.getEsriMapControl, CType(ctl, ItpsMapControl).BellenoGetMapControl)

        Dim iForms As Integer = Application.OpenForms.Count
        ctl.showHelpInfo()
        ' Showing help opens two forms, and the text of the second form's first control mentions
        ' "No license".
        Assert.Equal(iForms + 2, Application.OpenForms.Count)
        Assert.Contains("No license", Application.OpenForms(iForms + 1).Controls(0).Text)
    End Sub

End Class
