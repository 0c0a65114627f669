Imports Autodesk.AutoCAD.Interop.Common

''' <summary>
''' Drives the running program through the Material panel and checks the drawing, the grid and
''' dsMaterials after each move. Each test starts from AnalyzeTests.ToMaterial on a new folder and
''' appends its own steps, alternating DoStep actions with Boolean conditions such as a panel being
''' visible or a material count. Locals declared before RunProgram are set in one step and read in
''' later ones. XData turns a zone's extended data into the comma string that several tests compare
''' against.
''' </summary>
Public Class MaterialTests
    ''' <summary>The xdata of a zone: density, Cee, phi and the material's name.</summary>
    Friend Shared Function XData(ByVal zone As AcadEntity) As String
        Dim types As Object = Nothing, values As Object = Nothing
        zone.GetXData("", types, values)
        ' values(0) is skipped, values(1) is read as a group of three numbers and values(2) as the
        ' name, so a zone with 20, 45, 35 and Clay gives "20,45,35,Clay".
        Return String.Join(",", values(1)(0), values(1)(1), values(1)(2), values(2))
    End Function

    ''' <summary>Select, edit, Refresh, Next and Back on the Material panel.</summary>
    <Fact>
    Public Sub MaterialPanelEditsZonesAndRedrawsOnBack()
        Dim grid As DataGridView = Nothing
        Dim first As AcadLWPolyline = Nothing
        RunProgram(AnalyzeTests.ToMaterial(NewFolder("Dam4")).Concat({
            DoStep(Sub()
                       grid = Main.MaterialsDataGridView
                       grid.CurrentCell = grid.Rows(1).Cells(1)
                       ' Selecting row 1 highlights that row's zone, which is kept here so a later
                       ' assert can see its lineweight drop back to 000.
                       first = Acpoly
                       Assert.Equal(ACAD_LWEIGHT.acLnWt050, first.Lineweight)
                       ' The third material's label is deleted before its row is selected, and the
                       ' asserts below show that selecting the row gives a "Body 3" label whose
                       ' handle matches TxtHandle.
                       CType(ThisDrawing1.HandleToObject(dsMaterials.Materials(2).TxtHandle), AcadEntity).Delete()
                       grid.CurrentCell = grid.Rows(2).Cells(1)
                       Assert.Equal(dsMaterials.Materials(2).TxtHandle, Actxt.Handle)
                       Assert.Equal("Body 3", Actxt.TextString)
                       Assert.Equal(dsMaterials.Materials(2).handle, Acpoly.Handle)
                       ' Moving to row 2 gives the new zone and its label weight 050 and resets
                       ' the zone from row 1 to 000.
                       Assert.Equal({ACAD_LWEIGHT.acLnWt050, ACAD_LWEIGHT.acLnWt050, ACAD_LWEIGHT.acLnWt000}, {Acpoly.Lineweight, Actxt.Lineweight, first.Lineweight})
                       EditCell(grid, 2, 1, "Clay")
                       ' Column 4 holds the value that ends up second in the xdata, which is why
                       ' the next condition expects 45 after 20.
                       EditCell(grid, 2, 4, "45")
                   End Sub),
            Function() XData(Acpoly) = "20,45,35,Clay",
            DoStep(Sub()
                       Assert.Equal("Clay", Actxt.TextString)
                       ' This closed 10 by 2 rectangle belongs to no material, so Refresh adds it
                       ' as the tenth entry, checked below at index 9.
                       ModSpace1.AddLightWeightPolyline(New Double() {20, -12, 30, -12, 30, -14, 20, -14}).Closed = True
                       Press(Main.btnRefresh)
                   End Sub),
            Function() dsMaterials.Materials.Count = 10,
            DoStep(Sub()
                       Assert.Equal("Additional Body 1", dsMaterials.Materials(9).Name)
                       Press(Main.btnMatSpecNext)
                   End Sub),
            Function() Main.pnlInitialValues.Visible,
            DoStep(Sub()
                       ' Leaving the panel with Next clears the highlight from the last selected
                       ' zone.
                       Assert.Equal(ACAD_LWEIGHT.acLnWt000, Acpoly.Lineweight)
                       Press(Main.btnIniValBack)
                   End Sub),
            Function() Main.pnlMaterial.Visible,
            DoStep(Sub() Press(Main.btnMAtSpecBack)),
            Function() Main.pnlBodySpec.Visible,
            DoStep(Sub()
                       Dim polys As List(Of AcadLWPolyline) = Drawn(Of AcadLWPolyline)("LWPolyline")
                       ' After going back, four closed zones and three open lines remain while
                       ' every label is gone.
                       Assert.Equal(4, polys.Where(Function(p) p.Closed).Count())
                       Assert.Equal(3, polys.Where(Function(p) Not p.Closed).Count())
                       Assert.Empty(Drawn(Of AcadEntity)("Text"))
                   End Sub)}).ToArray())
    End Sub

    ''' <summary>Settings > Parameters labels a zone drawn by hand and names each open line.</summary>
    <Fact>
    Public Sub ParametersLabelsNewZonesAndNamesOpenLines()
        Dim said As New List(Of String)
        RunProgram(AnalyzeTests.ToMaterial(NewFolder("Dam8")).Concat({
            DoStep(Sub()
                       ModSpace1.AddLightWeightPolyline(New Double() {20, -12, 30, -12, 30, -14, 20, -14}).Closed = True
                       ' BeginInvoke queues the click on the form's thread, so the step returns
                       ' and the Answer steps that follow can reply to the two prompts it opens.
                       Main.BeginInvoke(New MethodInvoker(AddressOf Main.ToolStripMenuItem6.PerformClick))
                   End Sub),
            Answer("Line", "OK", said), Answer("Line", "OK", said),
            DoStep(Sub()
                       ' Each prompt is mapped to one of two names and sorted, so the assert holds
                       ' whichever line is asked about first.
                       Assert.Equal({"MDDL/TWL Line", "Phreatic Line"}, said.Select(Function(t) If(t.Contains("Phreatic"), "Phreatic Line", "MDDL/TWL Line")).OrderBy(Function(t) t))
                       Assert.Equal(10, dsMaterials.Materials.Count)
                       Assert.Equal("20,30,35,Body 1", XData(CType(ThisDrawing1.HandleToObject(dsMaterials.Materials(9).handle), AcadEntity)))
                   End Sub)}).ToArray())
    End Sub

    ''' <summary>Kg and kN scale every material in the grid and in its zone's xdata, both ways.</summary>
    <Fact>
    Public Sub UnitsScaleMaterialsAndTheirXData()
        Dim zone As AcadEntity = Nothing
        RunProgram(AnalyzeTests.ToMaterial(NewFolder("Dam9")).Concat({
            DoStep(Sub()
                       zone = ThisDrawing1.HandleToObject(dsMaterials.Materials(0).handle)
                       Main.tsmKg.PerformClick()
                       ' Switching to Kg multiplies density and Cee by 100 (20 to 2000, 30 to
                       ' 3000) and water density to 1000, while phi stays 35.
                       Assert.Equal({"Density (Kg)", "Kg", "1000"}, {Main.dgvcDensity.HeaderText, sUnits, CStr(waterDensity)})
                       Assert.Equal({2000.0, 3000, 35}, {dsMaterials.Materials(0).Density, dsMaterials.Materials(0).Cee, dsMaterials.Materials(0).Phi})
                       Assert.Equal("2000,3000,35,Body 1", XData(zone))
                       Main.tsmKN.PerformClick()
                       Assert.Equal({"Cee (kN)", "kN", "10"}, {Main.dgvcCee.HeaderText, sUnits, CStr(waterDensity)})
                       ' Switching back to kN divides the same zone's xdata by 100 again.
                       Assert.Equal("20,30,35,Body 1", XData(zone))
                   End Sub)}).ToArray())
    End Sub

    ''' <summary>Project > Quit saves the drawing and quits the AutoCAD stand-in.</summary>
    <Fact>
    Public Sub QuitSavesTheDrawingAndQuitsAutoCAD()
        Dim folder As String = NewFolder("Dam11")
        RunProgram(AnalyzeTests.ToMaterial(folder).Concat({
            DoStep(Sub() Main.BeginInvoke(New MethodInvoker(AddressOf Main.ToolStripMenuItem4.PerformClick)))}).ToArray())
        Assert.True(Acad_Appln.HasQuit)
        ' The drawing is searched as raw text for a label, which shows Quit saved the file in the
        ' test's folder.
        Assert.Contains("Body 9", IO.File.ReadAllText(IO.Path.Combine(folder, "Dam11.dwg")))
    End Sub
End Class
