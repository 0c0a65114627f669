Imports Autodesk.AutoCAD.Interop.Common

''' <summary>The drawing routines of the modules on the default data of InitializeData.</summary>
Public Class GeometryTests
    <Fact>
    Public Sub DrawTrapeziumGivesTheDocumentedPointsAndHandWorkedAreas()
        ' Each test needs a fresh application and drawing, with the default BodySpec rows from
        ' InitializeData.
        NewDrawing()
        Dim pl As AcadLWPolyline = Nothing
        ' Trace: TL 8 and BL 5 against 10 give y=-2 and y=-5, a 3-unit drop. Width 4 at offset 0
        ' gives a top of -2..2. The US slope 2 puts the left foot at -2-6=-8, and the DS slope 3
        ' puts the right foot at 2+9=11.
        DrawTrapezium(pl, 3, 2, 4, 0, 10, 8, 5, New Double() {0, 0, 0})
        Assert.Equal(New Double() {0, -2, -2, -2, -8, -5, 11, -5, 2, -2}, CType(pl.Coordinates, Double()))
        Assert.True(pl.Closed)
        Dim areas As New List(Of Double)
        For Each row As Material.BodySpecRow In dsMaterials.BodySpec.Rows
            DrawTrapezium(pl, row.DS_Slope, row.US_Slope, row.TW, row.Offset, 260, row.TL, row.BL, New Double() {0, 0, 0})
            ' Area converts the polyline to a region, reads its area and deletes the region, so no
            ' regions are left in the drawing.
            areas.Add(Area(pl))
        Next
        Assert.Equal(New Double() {130, 342, 1800, 56}, areas)
    End Sub

    <Fact>
    Public Sub DrawTrialSectionCutsZonesAndDrawsTheWaterLines()
        NewDrawing()
        Dim userLine As AcadLine = ModSpace1.AddLine(New Double() {2, 5, 0}, New Double() {4, 5, 0})
        DrawTrialSection()
        Dim polys As List(Of AcadLWPolyline) = Drawn(Of AcadLWPolyline)("LWPolyline")
        Dim zones As List(Of AcadLWPolyline) = polys.Where(Function(p) p.Closed).ToList()
        Assert.Equal(9, zones.Count)
        ' The zones sum to 2142, less than the 2328 that the four bodies give separately in the
        ' test above.
        Assert.Equal(2142, zones.Sum(Function(p) Area(p)), 6)
        Dim lines As List(Of AcadLWPolyline) = polys.Where(Function(p) Not p.Closed).ToList()
        ' Open polylines are the water lines. They are told apart by their constant widths, 0.511
        ' and 0.711.
        Assert.Equal(New Double() {-199, -3, -1.5, -3, 10.5, -10, 201, -10}, CType(lines.Single(Function(p) p.ConstantWidth = 0.511).Coordinates, Double()))
        Assert.Equal(New Double() {-199, -9, -7.5, -9, 10.5, -10, 201, -10}, CType(lines.Single(Function(p) p.ConstantWidth = 0.711).Coordinates, Double()))
        Assert.Empty(Drawn(Of AcadEntity)("Region"))
        ' The line drawn before DrawTrialSection is the only Line left, so the cleanup removes
        ' only construction lines.
        Assert.Equal({userLine}, Drawn(Of AcadLine)("Line"))
    End Sub

    ''' <summary>A cut that does not split a region leaves no construction line; a split whose upper part forms no loop is raised.</summary>
    <Fact>
    Public Sub CutsThatCannotSplitLeaveNoLinesAndRaise()
        NewDrawing()
        Dim region As AcadRegion = Nothing
        Dim square As AcadLWPolyline = ModSpace1.AddLightWeightPolyline(New Double() {0, 0, 10, 0, 10, 10, 0, 10})
        square.Closed = True
        ConvertPolylineToRegion(square, region)
        ' The cut starts at the square's centre (5,5) and leaves at x=10, so it crosses the
        ' boundary only once.
        DivideRegionInTwoParts(False, ModSpace1.AddLightWeightPolyline(New Double() {5, 5, 20, 5}), region, Nothing, Nothing)
        Assert.Empty(Drawn(Of AcadEntity)("Line"))
        Dim gable As AcadLWPolyline = ModSpace1.AddLightWeightPolyline(New Double() {0, 0, 10, 0, 10, 50, 5, 150, 0, 50})
        gable.Closed = True
        ConvertPolylineToRegion(gable, region)
        ' This cut reaches past both sides of the gable at y=10, so it crosses the gable
        ' completely.
        Dim cut As AcadLWPolyline = ModSpace1.AddLightWeightPolyline(New Double() {-1, 10, 11, 10})
        Assert.ThrowsAny(Of Exception)(Sub() DivideRegionInTwoPartsWithSelectionSet(True, cut, region, Nothing, Nothing))
    End Sub
End Class
