Imports Autodesk.AutoCAD.Interop.Common

''' <summary>The rules the figures of an analysis rest on, through the module's own routines.</summary>
Public Class AnalysisRuleTests
    ''' <summary>Flat x,y,z triples of points on the circle of radius 10 round (0,0), at these angles in degrees.</summary>
    Private Shared Function OnCircle(ByVal ParamArray degrees() As Double) As Object
        ' Each angle d gives the triple (10·cos d°, 10·sin d°, 0), so 90° gives about (0, 10, 0);
        ' the result holds three doubles per angle, in the order the angles are given.
        Return degrees.SelectMany(Function(d) New Double() {10 * Math.Cos(d * Math.PI / 180), 10 * Math.Sin(d * Math.PI / 180), 0}).ToArray()
    End Function

    ''' <summary>
    ''' Each call starts from a new drawing with the centre at the origin and Rad1 of 10, so the
    ''' crossings made by OnCircle lie on that circle; the result is read back from Arc2Length after
    ''' CalculateArcLen(1).
    ''' </summary>
    Private Shared Function ArcLength(ByVal crossings As Object) As Double
        NewDrawing()
        ModuleValue("objLocusPt") = New Double() {0, 0, 0}
        Rad1 = 10
        ModuleValue("BP1") = crossings
        CalculateArcLen(1)
        Return CDbl(ModuleValue("Arc2Length"))
    End Function

    <Fact>
    Public Sub CalculateArcLenSumsTheArcsBetweenCrossingsFromLeftToRight()
        ' degree is the arc of 10° on radius 10 (10·π/18 ≈ 5.236), so 9 * degree is the 90° arc
        ' between 225° and 315°; the three crossings, sorted by x as 220°, 255° and 290°, give 35°
        ' + 35°.
        Dim degree As Double = 10 * Math.PI / 18
        Assert.Equal(9 * degree, ArcLength(OnCircle(315, 225)), 9)
        Assert.Equal(7 * degree, ArcLength(OnCircle(290, 220, 255)), 9)
        ' Sorted by x these crossings are 200°, 230°, 280° and 330°; the expected 80° is the 30°
        ' of the first pair plus the 50° of the second, without the 50° gap between 230° and 280°.
        Assert.Equal(8 * degree, ArcLength(OnCircle(330, 280, 230, 200)), 9)
    End Sub

    <Fact>
    Public Sub SortingOrdersWholePointsByX()
        ' The four points come in falling x; the expected array keeps each y and z with its own x
        ' (1.0 with 10.0 and 0.0), so whole triples must move, not single values.
        ModuleValue("BP1") = New Object() {4.0, 40.0, 0.0, 3.0, 30.0, 0.0, 2.0, 20.0, 0.0, 1.0, 10.0, 0.0}
        Sorting(1)
        Assert.Equal(New Object() {1.0, 10.0, 0.0, 2.0, 20.0, 0.0, 3.0, 30.0, 0.0, 4.0, 40.0, 0.0}, CType(ModuleValue("BP1"), Object()))
    End Sub

    ''' <summary>The slices of both routines, 2 wide, cover the whole slip mass of a zone that reaches the circle's right end.</summary>
    <Fact>
    Public Sub SlicesCoverTheWholeSlipMass()
        ' Each case holds the arc's start and end angles in radians for AddArc, which draws
        ' counterclockwise, so both arcs pass under the centre; the third item is the routine that
        ' slices it. With radius 20, the arc's right part lies inside the zone, which spans x 10
        ' to 30.
        For Each c As Object() In {New Object() {3.0, 6.0, New Action(Sub() AnalysisDS(1))}, New Object() {3.5, 0.25, New Action(Sub() AnalysisUS(1))}}
            NewDrawing()
            Dim zone As AcadLWPolyline = ModSpace1.AddLightWeightPolyline(New Double() {10, -30, 30, -30, 30, 10, 10, 10})
            zone.Closed = True
            SetXData(zone, "Clay", 20, 30, 35)
            Dim zones As Autodesk.AutoCAD.Interop.AcadSelectionSet = ThisDrawing1.SelectionSets.Add("zones")
            zones.AddItems(New AcadEntity() {zone})
            ' The chord from the arc's start to its end closes the arc. It goes into ArcArray and
            ' later also builds the region the slices are checked against.
            Dim arc As AcadArc = ModSpace1.AddArc(New Double() {0, 0, 0}, 20, c(0), c(1))
            Dim chord As AcadLine = ModSpace1.AddLine(arc.StartPoint, arc.EndPoint)
            ModuleValue("SelSet1") = zones
            ModuleValue("ARC11") = arc
            ModuleValue("ArcArray") = New AcadEntity() {arc, chord}
            ModuleValue("objLocusPt") = New Double() {0, 0, 0}
            ' Horizontal piezo line at y 5 and MDDL line at y -2, both reaching well past either
            ' end of the circle.
            ModuleValue("PiezoLine") = ModSpace1.AddLightWeightPolyline(New Double() {-50, 5, 50, 5})
            ModuleValue("MDDL_TWLLine") = ModSpace1.AddLightWeightPolyline(New Double() {-50, -2, 50, -2})
            Rad1 = 20
            txtSliceWidth = "2"
            OnUi(Sub()
                     CType(c(2), Action)()
                     SlopeAnaly.My.MyProject.Forms.MelneraForm = Nothing
                 End Sub)
            ' The test takes every region in the drawing after the routine ran as a slice and adds
            ' up their areas.
            Dim sliced As Double = Drawn(Of AcadRegion)("Region").Sum(Function(r) r.Area)
            Dim mass As AcadRegion = Nothing
            ' The zone's region is cut in place by a Boolean intersection with the arc-and-chord
            ' region. This leaves the slip mass inside the zone, whose area the slices must match
            ' to six decimal places.
            ConvertPolylineToRegion(zone, mass)
            mass.Boolean(AcBooleanType.acIntersection, ModSpace1.AddRegion(New AcadEntity() {arc, chord})(0))
            Assert.Equal(mass.Area, sliced, 6)
        Next
    End Sub

    ''' <summary>Buoyancy follows the piezo (phreatic) and the MDDL lines above the slice's centroid.</summary>
    <Fact>
    Public Sub PiezoCheckFindsHalfAndFullBuoyancy()
        NewDrawing()
        ' The piezo line falls from y 5 at x 0 to y -5 at x 50, so above a centroid at x 10 it
        ' lies at y 3, while the MDDL line lies at y -2.
        ModuleValue("PiezoLine") = ModSpace1.AddLightWeightPolyline(New Double() {-50, 5, 0, 5, 50, -5})
        ModuleValue("MDDL_TWLLine") = ModSpace1.AddLightWeightPolyline(New Double() {-50, -2, 50, -2})
        Rad1 = 20
        Dim results As New List(Of String)
        ' A centroid y of -10 lies under both lines (True/True), 0 lies between the MDDL and piezo
        ' lines (True/False), and 8 lies above both (False/False). So half buoyancy follows the
        ' piezo line and full buoyancy the MDDL line.
        For Each y As Double In {-10, 0, 8}
            ModuleValue("Centroid1") = New Double() {10, y}
            PiezoCheck(1)
            results.Add(ModuleValue("BuoyancyHalf") & "/" & ModuleValue("BuoyancyFull"))
        Next
        Assert.Equal({"True/True", "True/False", "False/False"}, results)
    End Sub
End Class
