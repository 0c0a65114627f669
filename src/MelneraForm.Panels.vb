' Steps the user through four panels (body spec, material spec, initial values, analyzer) and
' keeps AutoCAD drawing entities in step with the grids. PanelActivate shows one panel at a time;
' the Next and Back buttons call it in the order BodySpec, MaterialSpec, InialValues, Analyzer.
' Leaving body spec saves the drawing once, deletes the polylines whose handles sit in htPolyArray
' and htWaterLines, and redraws the trial section. The shared fields materialRow, Acpoly and Actxt
' track the selected material's row, outline and label, and the grid handlers thicken or thin
' them. Numeric text boxes are filtered, normalised and saved to APPData.xml.
Imports Autodesk.AutoCAD.Interop
Imports System.IO
Imports Autodesk.AutoCAD.Interop.Common
Imports ValraRenAcad
Imports ProESTPlus
Partial Friend Class MelneraForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies eight text box values into the first row of the first table in APPData.xml and writes
    ''' the file back. The button is then disabled until the next key press in a filtered box. Any
    ''' error, such as a missing file, column or row, is swallowed before the disable line, so the
    ''' button stays enabled.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Try
            Dim ds As New DataSet
            ds.ReadXml(AppPath & "APPData.xml")
            Dim dr As DataRow
            ' Only row 0 holds the settings; if the table is empty this throws and nothing is
            ' written.
            dr = ds.Tables(0).Rows(0)
            dr("txtIR") = txtIR.Text
            dr("txtRI") = txtRI.Text
            dr("txtNI") = txtNI.Text
            dr("txtSW") = txtSW.Text
            dr("txtLMX") = txtLMX.Text
            dr("txtLMY") = txtLMY.Text
            dr("txtLI") = txtLI.Text
            dr("txtEC") = txtEC.Text
            ds.WriteXml(AppPath & "APPData.xml")
            Me.Command1.Enabled = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNI.TextChanged, txtEC.TextChanged, txtLI.TextChanged, txtLMY.TextChanged, txtLMX.TextChanged, txtSW.TextChanged, txtRI.TextChanged


    End Sub
    ''' <summary>
    ''' Digits and control keys such as Backspace pass. Every other key is rejected except ".",
    ''' which is accepted only if the box has no "." yet, or if the selected text holds the existing
    ''' "." that typing will replace. For example, with "12.5" and nothing selected, "." is
    ''' rejected; with ".5" selected it is accepted. txtTBL, txtTWL, txtMDDL and txtFRL are filtered
    ''' here but have no Leave normalisation.
    ''' </summary>
    Private Sub txtIR_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNI.KeyPress, txtEC.KeyPress, txtLI.KeyPress, txtLMY.KeyPress, txtLMX.KeyPress, txtSW.KeyPress, txtIR.KeyPress, txtRI.KeyPress, txtTBL.KeyPress, txtTWL.KeyPress, txtMDDL.KeyPress, txtFRL.KeyPress
        Try
            Dim Txt As TextBox = CType(sender, TextBox)
            If Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) Then

                If e.KeyChar = "." AndAlso Txt.Text.Contains(".") Then
                    e.Handled = True
                End If
                If e.KeyChar = "." AndAlso Txt.Text.Length = 0 Then
                    e.Handled = True
                End If

                If Char.IsLetter(e.KeyChar) Then e.Handled = True
            Else
                ' Rejects by default; only the "." case below can accept the key again.
                e.Handled = True
                Select Case e.KeyChar.ToString
                    Case Is = "." 'to check for only one "."
                        If Txt.Text.Contains(".") Then
                            If Txt.SelectedText.Contains(".") Then e.Handled = False Else e.Handled = True
                        Else : e.Handled = False
                        End If
                End Select

            End If


            ' Runs for every key, rejected or not, so any key press re-enables saving.
            Command1.Enabled = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Normalises the number through a Double round trip, so "007.50" becomes "7.5". Empty or
    ''' non-numeric text throws and is replaced with "0.00".
    ''' </summary>
    Private Sub txtIR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNI.Leave, txtEC.Leave, txtLI.Leave, txtLMY.Leave, txtLMX.Leave, txtSW.Leave, txtIR.Leave, txtRI.Leave
        Dim Txt As TextBox = TryCast(sender, TextBox)
        Try
            Txt.Text = Convert.ToDouble(Txt.Text).ToString
        Catch ex As Exception
            Txt.Text = "0.00"
        End Try
    End Sub

    Private Sub mnuHelpContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        Try
            Dim strHelpFileName As String
            ' Keeps the executable path up to and including its last backslash, so help.chm is
            ' looked up next to the executable.
            strHelpFileName = Application.ExecutablePath.Substring(0, Application.ExecutablePath.LastIndexOf("\") + 1) & "help.chm"

            Help.ShowHelpIndex(Me, strHelpFileName)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shrinks the form to 225 wide at the screen's top-left corner, clears the drawing and runs
    ''' CycleThru(1). The two messages appear only if that succeeds. Me.Show runs after the Try in
    ''' every case.
    ''' </summary>
    Private Sub btnAnalyze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalyze.Click
        Try
            Me.Width = 225
            Me.Location = New Point(0, 0)

            Call ClearDrawing()
            Call CycleThru(1)
            XMessageBox.Show("Output File(s) created in the same directory of the AutoCAD Drawing!", AT, XMessageBoxButtons.OK, MessageBoxIcon.Information)
            XMessageBox.Show("DONE!" & vbCrLf & "The Active Layer is having Critical Slip Circle!", AT, XMessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' A failed analysis leaves its output file open; it is closed here.
            FileClose(1)
        End Try
        Me.Show()
    End Sub

    Private Sub DrawTrailSectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call DrawTrialSection()
    End Sub


    ''' <summary>
    ''' The drawing is saved and the screen changes only once ValidateLevels passes. Material rows
    ''' are cleared and the grid is rebound before the save prompt.
    ''' </summary>
    Private Sub btnBodySpecNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBodySpecNext.Click
        btnMAtSpecBack.Enabled = True
        isInOpenMode = False
        If (Not ValidateLevels()) Then Exit Sub
        dsMaterials.Materials.Rows.Clear()

        MaterialsDataGridView.DataSource = MaterialsBindingSource
        Call SetHedersofMaterialGrid()


        Try
            ' The folder prompt appears only until one SaveAs succeeds. Cancelling, refusing to
            ' replace, or a failed delete or save exits with isSaved still False, so the panel
            ' stays on body spec.
            If Not isSaved Then
                Dim folder As New FolderBrowserDialog()
                Dim path As String
                Dim Drawingname As String
                folder.SelectedPath = "Earth Bank Section1.dwg"
                If folder.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    path = folder.SelectedPath
                    Dim DI As DirectoryInfo = New DirectoryInfo(path)
                    ' A typed folder that does not exist is created, so the drawing always lands
                    ' in a real directory.
                    If Not DI.Exists Then
                        DI.Create()
                    End If

                    ' The folder's own name becomes the drawing name: a folder named Dam1 gives
                    ' Dam1\Dam1.dwg inside it, and the later output files go to the same place.
                    Drawingname = DI.Name

                    path = path & "\"


                    Dim drawingPath As String = path & Drawingname & ".dwg"
                    Dim fi As FileInfo
                    fi = New FileInfo(drawingPath)
                    If fi.Exists Then
                        ' An existing file is deleted only after the user confirms. If the delete
                        ' fails (for example, the file is open), the method exits without saving.
                        If XMessageBox.Show("File already exists!" + ControlChars.NewLine + "Do you want to replace it?", AT, XMessageBoxButtons.YesNo, XMessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                            Try
                                fi.Delete()
                            Catch ex As Exception
                                XMessageBox.Show("File may be in use!", AT, XMessageBoxButtons.OK)
                                Exit Sub
                            End Try

                            XMessageBox.Show("Note that your file is saved at:" & ControlChars.NewLine & drawingPath & ControlChars.NewLine & "And all out files shall be stored at this location.", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Information)

                        Else
                            Exit Sub
                        End If

                    End If
                    ' An error from SaveAs is shown and isSaved stays unset, so the prompt is shown
                    ' again.
                    Try
                        ThisDrawing1.SaveAs(drawingPath)
                    Catch ex As Exception
                        XMessageBox.Show(ex.Message, AT, XMessageBoxButtons.OK, XMessageBoxIcon.Error)
                        Exit Sub
                    End Try

                    isSaved = True
                Else
                    Exit Sub
                End If
            End If
            mnuSet.Enabled = True
            ' Deletes every outline and water line whose handle is stored. A handle that no longer
            ' resolves to an object is skipped silently, so stale entries do not stop the loop.
            For Each item As DictionaryEntry In htPolyArray
                Dim acpoly2 As AcadLWPolyline
                Try
                    acpoly2 = ThisDrawing1.HandleToObject(CType(item.Value, String))
                    acpoly2.Delete()
                Catch ex As Exception

                End Try

            Next
            For Each item As DictionaryEntry In htWaterLines
                Dim acpoly2 As AcadLWPolyline
                Try
                    acpoly2 = ThisDrawing1.HandleToObject(CType(item.Value, String))
                    acpoly2.Delete()
                Catch ex As Exception

                End Try

            Next

            Call DrawTrialSection()
            ModSpace1 = ThisDrawing1.ModelSpace

            ' Minimises the AutoCAD application window; the drawing window is maximised again
            ' after the panel switch below.
            Acad_Appln.WindowState = AcWindowState.acMin

            OpenDrgPlatform(1)


            Me.Activate()
        Catch ex As Exception

        End Try


        ' These steps run after the Try, so the panel changes even if a drawing step above threw.
        ' The Exit Sub paths in the save prompt skip them.
        PanelActivate(PanelView.MaterialSpec)
        ThisDrawing1.WindowState = AcWindowState.acMax

        MaterialsBindingSource.DataSource = dsMaterials
        MaterialsBindingSource.DataMember = dsMaterials.Materials.TableName
        Call ViewProperties(1)
        XMessageBox.Show("If you want to add more bodies like Berms or Rock toes to the Bank/Dam you may do so by manually drawing closed polylines for each one of them. You may also change the shapes of the Bodies to suit your project requirement. Press Refresh after you finish to help Slope Analyzer to capture your changes.", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Information)
    End Sub

    Private Sub MaterialsDataGridView_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles MaterialsDataGridView.RowLeave


    End Sub

    ''' <summary>
    ''' Before the panel changes, the label text is refreshed from the row name, and the highlighted
    ''' outline and label go back to default line weight. Errors, as when no material was selected
    ''' yet, are ignored.
    ''' </summary>
    Private Sub btnMatSpecNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMatSpecNext.Click
        Try
            Actxt.TextString = materialRow.Name
            Acpoly.Lineweight = ACAD_LWEIGHT.acLnWt000
            Actxt.Lineweight = ACAD_LWEIGHT.acLnWt000
        Catch ex As Exception

        End Try


        PanelActivate(PanelView.InialValues)

    End Sub

    ''' <summary>
    ''' Order matters here. The first block resets the previously selected outline and label while
    ''' Acpoly, Actxt and materialRow still refer to them. Only after that are the fields moved to
    ''' the new current row, whose entities are then drawn at 0.50 mm. Swapping the order would
    ''' leave the old body highlighted.
    ''' </summary>
    Private Sub MaterialsDataGridView_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaterialsDataGridView.SelectionChanged

        Try
            Try
                ' Turns on line weight display, so the 0.50 mm highlight is visible.
                ThisDrawing1.Preferences.LineWeightDisplay = True
                Actxt.TextString = materialRow.Name
                Acpoly.Lineweight = ACAD_LWEIGHT.acLnWt000
                Actxt.Lineweight = ACAD_LWEIGHT.acLnWt000
                ThisDrawing1.Application.Update()
            Catch ex As Exception
            End Try
            Dim drv As DataRowView = MaterialsBindingSource.Current
            materialRow = drv.Row
            Try
                Acpoly = ThisDrawing1.HandleToObject(materialRow.handle)
            Catch ex As Exception

            End Try

            ' If the label handle cannot be resolved, a new 0.3-high label is placed at the body's
            ' centroid, and its handle is stored on the row. A temporary region gives the centroid
            ' and is deleted straight after. Centroid has only X and Y, so Z is set to 0 for AddText.
            Try
                Actxt = ThisDrawing1.HandleToObject(materialRow.TxtHandle)
            Catch ex As Exception

                Dim pt1(2) As Double
                Dim regionCentroid(1) As Double

                Dim regBodyTemp As AcadRegion
                ConvertPolylineToRegion(Acpoly, regBodyTemp)
                regionCentroid = regBodyTemp.Centroid
                pt1(0) = regionCentroid(0)
                pt1(1) = regionCentroid(1)
                pt1(2) = 0.0
                regBodyTemp.Delete()
                Actxt = ThisDrawing1.ModelSpace.AddText(materialRow.Name, pt1, 0.3)
                materialRow.TxtHandle = Actxt.Handle

            End Try

            Acpoly.Lineweight = ACAD_LWEIGHT.acLnWt050
            Actxt.Lineweight = ACAD_LWEIGHT.acLnWt050
            ThisDrawing1.Application.Update()


        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' After an edit, the label takes the possibly renamed value, the highlight is removed, and the
    ''' row's name, density, Cee and Phi are stored on the outline through SetXData.
    ''' </summary>
    Private Sub MaterialsDataGridView_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles MaterialsDataGridView.CellEndEdit
        Try
            Actxt.TextString = materialRow.Name
            Acpoly.Lineweight = ACAD_LWEIGHT.acLnWt000
            Actxt.Lineweight = ACAD_LWEIGHT.acLnWt000
            ThisDrawing1.Application.Update()
            SetXData(Acpoly, materialRow.Name, materialRow.Density, materialRow.Cee, materialRow.Phi)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Hides all four panels, then shows only the one requested. Each case sets minimum and maximum
    ''' size to 360 by 553, which fixes the form at that size. A value matching no case leaves every
    ''' panel hidden.
    ''' </summary>
    Public Sub PanelActivate(ByVal PanelName As PanelView)
        pnlAnalyzer.Visible = False
        pnlInitialValues.Visible = False
        pnlMaterial.Visible = False
        pnlBodySpec.Visible = False
        Select Case PanelName
            Case PanelView.BodySpec
                pnlBodySpec.Visible = True
                Me.MaximumSize = New System.Drawing.Size(360, 553)
                Me.MinimumSize = New System.Drawing.Size(360, 553)
                Me.Width = 360
                Me.Height = 553
            Case PanelView.MaterialSpec
                pnlMaterial.Visible = True
                Me.MaximumSize = New System.Drawing.Size(360, 553)
                Me.MinimumSize = New System.Drawing.Size(360, 553)
                Me.Width = 360
                Me.Height = 553
            Case PanelView.InialValues
                pnlInitialValues.Visible = True
                Me.MaximumSize = New System.Drawing.Size(360, 553)
                Me.MinimumSize = New System.Drawing.Size(360, 553)
                Me.Width = 360
                Me.Height = 553
            Case PanelView.Analyzer
                pnlAnalyzer.Visible = True
                Me.MaximumSize = New System.Drawing.Size(360, 553)
                Me.MinimumSize = New System.Drawing.Size(360, 553)
                Me.Width = 360
                Me.Height = 553
        End Select
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        refreshMaterials()
    End Sub

    Private Sub btnIniValNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIniValNext.Click
        PanelActivate(PanelView.Analyzer)
    End Sub

    ''' <summary>
    ''' Going back empties both handle tables and erases every entity in the drawing through a
    ''' selection set. It then calls the background worker's completion handler directly and redraws
    ''' the body geometry and water lines.
    ''' </summary>
    Private Sub btnMAtSpecBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMAtSpecBack.Click
        PanelActivate(PanelView.BodySpec)
        htWaterLines.Clear()
        htPolyArray.Clear()
        Try
            ' Removes any leftover selection set named selSet before Add creates it again; if none
            ' exists, the error is ignored.
            ThisDrawing1.SelectionSets.Item("selSet").Delete()
        Catch ex As Exception

        End Try
        Dim selSet As AcadSelectionSet
        selSet = ThisDrawing1.SelectionSets.Add("selSet")


        selSet.Select(AcSelect.acSelectionSetAll)
        selSet.Erase()
        bgAutoCAD_RunWorkerCompleted(sender, Nothing)
        reDrawBodyGeometry()
        ReDrawWaterLines()
    End Sub

    Private Sub btnIniValBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIniValBack.Click
        PanelActivate(PanelView.MaterialSpec)
    End Sub

    Private Sub btnAnalyBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalyBack.Click
        PanelActivate(PanelView.InialValues)
    End Sub

    ''' <summary>
    ''' Makes column 1 of the three fixed bodies read-only. If fewer than three rows exist, the
    ''' exception stops after the rows that do exist.
    ''' </summary>
    Private Sub dgvBodySpec_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvBodySpec.DataBindingComplete

        Try
            dgvBodySpec.Rows(0).Cells(1).ReadOnly = True
            dgvBodySpec.Rows(1).Cells(1).ReadOnly = True
            dgvBodySpec.Rows(2).Cells(1).ReadOnly = True

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Column 8 is the delete column. Rows 0 to 2 are the three fixed bodies, and row -1 is its
    ''' header. A row that has not yet been committed is not removed.
    ''' </summary>
    Private Sub dgvBodySpec_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBodySpec.CellClick
        If e.ColumnIndex = 8 Then
            If e.RowIndex > 2 Then
                ' The row removed is the binding source's current row; it is not looked up from
                ' e.RowIndex.
                Dim drv As DataRowView = BodySpecBindingSource.Current
                If drv.IsNew = False Then

                    Dim row As Material.BodySpecRow
                    row = drv.Row
                    dsMaterials.BodySpec.Rows.Remove(row)
                End If
            ElseIf e.RowIndex >= 0 Then
                XMessageBox.Show("The Program does not envisage for deletion of the initial three Bodies viz., Core, Main Dam  and Foundation for running the program. However you can change the Names or values to suit your project requirement.", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Exclamation)
            End If
        End If

    End Sub

    Private Sub txtTBL_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        ReDrawWaterLines()
        reDrawBodyGeometry()
    End Sub
    ''' <summary>
    ''' Resets each stored water line to a horizontal two-vertex polyline, with coordinates given as
    ''' x1, y1, x2, y2. Each line's height is CLPt(1) minus the level's depth below the top bank
    ''' level. For example, with CLPt(1) = 50, TBL 100 and FRL 95, FRL is drawn at y = 45. FRL and
    ''' MDDL start at x = -200 and TWL at x = 200; all three end at the first body row's Offset. Val
    ''' reads empty text as 0. Any error ends the loop and skips the screen update.
    ''' </summary>
    Sub ReDrawWaterLines()
        Try
            Dim row As Material.BodySpecRow
            row = dsMaterials.BodySpec.Rows(0)
            Dim pt(3) As Double
            For Each item1 As DictionaryEntry In htWaterLines
                Dim acpoly3 As AcadLWPolyline
                If item1.Key = "FRL" Then
                    acpoly3 = ThisDrawing1.HandleToObject(CType(item1.Value, String))
                    pt(0) = -200
                    pt(1) = CLPt(1) - (Val(txtTBL.Text) - Val(txtFRL.Text))
                    pt(2) = row.Offset
                    pt(3) = CLPt(1) - (Val(txtTBL.Text) - Val(txtFRL.Text))
                ElseIf item1.Key = "MDDL" Then
                    acpoly3 = ThisDrawing1.HandleToObject(CType(item1.Value, String))
                    pt(0) = -200
                    pt(1) = CLPt(1) - (Val(txtTBL.Text) - Val(txtMDDL.Text))
                    pt(2) = row.Offset
                    pt(3) = CLPt(1) - (Val(txtTBL.Text) - Val(txtMDDL.Text))
                ElseIf item1.Key = "TWL" Then
                    acpoly3 = ThisDrawing1.HandleToObject(CType(item1.Value, String))
                    pt(0) = 200
                    pt(1) = CLPt(1) - (Val(txtTBL.Text) - Val(txtTWL.Text))
                    pt(2) = row.Offset
                    pt(3) = CLPt(1) - (Val(txtTBL.Text) - Val(txtTWL.Text))
                End If
                acpoly3.Coordinates = pt
            Next
            ThisDrawing1.Application.Update()
        Catch ex As Exception

        End Try
    End Sub
End Class
