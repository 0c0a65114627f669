Imports System.IO
Imports Autodesk.AutoCAD.Interop.Common

''' <summary>
''' Each test starts the program through RunProgram and supplies steps that are polled on every
''' timer tick. A step that opens a modal message box is posted with BeginInvoke, and a later Answer
''' step closes that box. Checks read the drawing back through handles stored in the main form's
''' tables.
''' </summary>
Public Class BodyGeometryTests
    ''' <summary>
    ''' Uses the BodySpec DataRow as the key into htPolyArray, resolves the stored handle to its
    ''' polyline, and returns the flat x,y coordinate list. The row index must exist.
    ''' </summary>
    Private Shared Function Trapezium(ByVal row As Integer) As Double()
        Dim key As Object = dsMaterials.BodySpec.Rows(row)
        Return CType(CType(ThisDrawing1.HandleToObject(CStr(Main.htPolyArray(key))), AcadLWPolyline).Coordinates, Double())
    End Function

    ''' <summary>Edits redraw the bodies and the water lines; the grid and boxes refuse bad input.</summary>
    <Fact>
    Public Sub EditsRedrawBodiesAndWaterLines()
        ' Answer steps add the text of each message box they close to this list.
        Dim said As New List(Of String)
        ' Stays Nothing until the first edit step runs, because the main form exists only after
        ' main has started. Later steps reuse the captured grid.
        Dim grid As DataGridView = Nothing
        RunProgram(AddressOf StartTrial, AddressOf BodyGeometryReady,
                   DoStep(Sub()
                              grid = Main.dgvBodySpec
                              ' EditCell is posted, so this step cannot see the redraw. The next
                              ' step polls until the second vertex's x reads -1.5.
                              EditCell(grid, 0, 2, "5")
                          End Sub),
                   Function() Trapezium(0)(2) = -1.5,
                   DoStep(Sub()
                              ' The top runs from -1.5 to 3.5 at y=-2, a width of 5 (the typed
                              ' value) centred on the first vertex x=1. Each side widens by 10
                              ' over the 10-unit drop to y=-12.
                              Assert.Equal(New Double() {1, -2, -1.5, -2, -11.5, -12, 13.5, -12, 3.5, -2}, Trapezium(0))
                              Dim added As DataRowView = CType(Main.BodySpecBindingSource.AddNew(), DataRowView)
                              ' Trace for the new row: offset -20 with width 4 puts the top at
                              ' -22..-18. TL 250 maps to y=-10 and BL 248 to y=-12, which is level
                              ' minus 260. Slopes of 1 widen the base to -24..-16.
                              added.Row.ItemArray = {Nothing, "Berm", 1, 1, 4, -20, 250, 248}
                              Main.BodySpecBindingSource.EndEdit()
                              ' Moving the current cell onto the new row and back off it makes the
                              ' grid leave that row. The next step's check shows that this draws
                              ' the new row.
                              grid.CurrentCell = grid.Rows(4).Cells(1)
                              grid.CurrentCell = grid.Rows(0).Cells(1)
                          End Sub),
                   DoStep(Sub()
                              Assert.Equal(New Double() {-20, -10, -22, -10, -24, -12, -16, -12, -18, -10}, Trapezium(4))
                              Main.txtFRL.Text = "258"
                              ' The handler redraws the water line. Level 258 maps to y=-2, and
                              ' the line runs from x=-200 to x=1.
                              Raise(Main.txtFRL, "OnLeave", EventArgs.Empty)
                              Dim frl As AcadLWPolyline = ThisDrawing1.HandleToObject(CStr(Main.htWaterLines("FRL")))
                              Assert.Equal(New Double() {-200, -2, 1, -2}, CType(frl.Coordinates, Double()))
                              ' KeyPasses raises OnKeyPress synchronously, so the filter's verdict
                              ' is known at once: letters are refused and digits are let through.
                              Assert.False(KeyPasses(Main.txtTBL, "a"c))
                              Assert.True(KeyPasses(Main.txtTBL, "7"c))
                              grid.CurrentCell = grid.Rows(4).Cells(8)
                              ' Column 8 of the added row removes that row with no message,
                              ' bringing the count from 5 back to 4.
                              Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(8, 4))
                              Assert.Equal(4, dsMaterials.BodySpec.Rows.Count)
                              grid.CurrentCell = grid.Rows(1).Cells(8)
                              ' On row 1 the same click opens a modal box, so the click is posted
                              ' to keep this tick from blocking. The next step answers the box.
                              grid.BeginInvoke(New MethodInvoker(Sub() Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(8, 1))))
                          End Sub),
                   Answer("does not envisage", "OK", said),
                   DoStep(Sub()
                              ' Row 1 was kept, so the count is still 4. Typing letters into the
                              ' numeric cell then raises the Invalid Data box.
                              Assert.Equal(4, dsMaterials.BodySpec.Rows.Count)
                              EditCell(grid, 0, 2, "abc")
                          End Sub),
                   Answer("Invalid Data", "OK", said))
    End Sub

    ''' <summary>ValidateLevels refuses each wrong order of levels with its own message.</summary>
    <Fact>
    Public Sub ValidateLevelsRefusesEachWrongOrder()
        ' Each case gives TBL, FRL, MDDL, TWL and the expected message. Each case changes one
        ' value of the passing set 260, 257, 251, 250. Cases 1 and 2 show that equal levels
        ' (257=257, 251=251) are refused.
        Dim cases As String()() = {({"257", "257", "251", "250", "TBL(Tank Bund Level) can not be lower"}),
                                   ({"260", "251", "251", "250", "FRL (Full Reservoir Level) can not be lower"}),
                                   ({"260", "257", "249", "250", "MDDL (Maximum Draw Down Level) can not be lower"}),
                                   ({"258", "257", "251", "250", "Core TL(Top Level) can not be greater"}),
                                   ({"260", "258", "251", "250", "Core TL(Top Level) can not be lower"}),
                                   ({"260", "257", "251", "248", "Core BL(Bottom Level) can not be greater"})}
        Dim steps As New List(Of Func(Of Boolean)) From {AddressOf StartTrial, AddressOf BodyGeometryReady}
        Dim results As New List(Of Boolean)
        For Each c As String() In cases
            steps.Add(DoStep(Sub()
                                 Main.txtTBL.Text = c(0)
                                 Main.txtFRL.Text = c(1)
                                 Main.txtMDDL.Text = c(2)
                                 Main.txtTWL.Text = c(3)
                                 ' Posted because a failed check shows a modal box. The result is
                                 ' added only after Answer closes that box, so results keep the
                                 ' order of the cases.
                                 Main.BeginInvoke(New MethodInvoker(Sub() results.Add(Main.ValidateLevels())))
                             End Sub))
            steps.Add(Answer(c(4), "OK"))
        Next
        steps.Add(DoStep(Sub()
                             ' Restores TWL, making the whole passing set valid again. The call
                             ' runs inline, where a message box would block this tick.
                             Main.txtTWL.Text = "250"
                             results.Add(Main.ValidateLevels())
                         End Sub))
        RunProgram(steps.ToArray())
        ' Six refusals in case order, then the final check passes.
        Assert.Equal({False, False, False, False, False, False, True}, results)
    End Sub

    ''' <summary>Next saves the drawing in the chosen folder, cuts the zones and lists them.</summary>
    <Fact>
    Public Sub NextCutsZonesAndListsMaterials()
        ' Gives a unique folder whose last part is Dam1. The saved drawing takes that name plus
        ' .dwg.
        Dim folder As String = NewFolder("Dam1")
        Dim said As New List(Of String)
        ' Answer with "" matches any text, so these three steps close the next three boxes in
        ' turn, whatever they say.
        RunProgram(AddressOf StartTrial, AddressOf BodyGeometryReady,
                   DoStep(Sub() Press(Main.btnBodySpecNext)),
                   PickFolder(folder),
                   Answer("", "OK", said), Answer("", "OK", said), Answer("", "OK", said),
                   DoStep(Sub()
                              Assert.True(File.Exists(Path.Combine(folder, "Dam1.dwg")), ThisDrawing1.FullName)
                              Assert.Contains("If you want to add more bodies", said(2))
                              Dim rows As Material.MaterialsRow() = dsMaterials.Materials.Cast(Of Material.MaterialsRow).ToArray()
                              ' Nine materials is the same number as the closed zones that
                              ' DrawTrialSection cuts from the default data. Each material starts
                              ' with density 20, cee 30 and phi 35.
                              Assert.Equal(9, rows.Length)
                              Assert.All(rows, Sub(r) Assert.Equal({20.0, 30, 35}, {r.Density, r.Cee, r.Phi}))
                              Assert.Equal("Body 1", rows(0).Name)
                              Assert.True(Main.pnlMaterial.Visible)
                          End Sub))
    End Sub

    ''' <summary>A drawing that cannot be saved in the chosen folder says so, and the next Next asks for a folder again.</summary>
    <Fact>
    Public Sub FailedSaveIsShownAndAskedAgain()
        Dim folder As String = NewFolder("Dam3s")
        ' A directory that already occupies the drawing's file path makes the save fail. The
        ' message names that path.
        Directory.CreateDirectory(Path.Combine(folder, "Dam3s.dwg"))
        RunProgram(AddressOf StartTrial, AddressOf BodyGeometryReady,
                   DoStep(Sub() Press(Main.btnBodySpecNext)),
                   PickFolder(folder), Answer("Dam3s.dwg", "OK"),
                   DoStep(Sub()
                              Assert.False(isSaved)
                              Assert.True(Main.pnlBodySpec.Visible)
                          End Sub))
    End Sub
End Class
