' Checks the reservoir and core levels, starts AutoCAD on a background worker, then draws three
' water-level lines and one closed trapezium for each body spec row in model space. Polyline
' handles are kept in htWaterLines, keyed by level name, and in htPolyArray, keyed by row object,
' so that later grid edits reshape the existing polyline instead of adding a new one.
' bgAutoCAD_DoWork must set ThisDrawing1 before RunWorkerCompleted builds the tables, and the
' redraw and row handlers depend on those tables. Closing the form saves the drawing and quits
' AutoCAD.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports System.Data.OleDb
Imports System.Collections
Imports ProESTPlus
Partial Friend Class MelneraForm
    Inherits System.Windows.Forms.Form

    Enum PanelView As Integer
        BodySpec = 1
        MaterialSpec = 2
        InialValues = 3
        Analyzer = 4

    End Enum
    ''' <summary>
    ''' Requires TBL &gt; FRL &gt; MDDL &gt;= TWL, TL between FRL and TBL (both exclusive), and BL
    ''' below TWL; e.g. TBL 100, FRL 98, MDDL 90, TWL 85, TL 99, BL 80 passes. The first failing
    ''' check highlights its field, warns and returns False; non-numeric text makes CType throw
    ''' instead.
    ''' </summary>
    Public Function ValidateLevels() As Boolean
        Dim dgvBodySpecRow As DataGridViewRow = dgvBodySpec.Rows(0)
        ' Cells 3 and 4 of the first grid row hold the core top and bottom levels.
        Dim TL As Double = dgvBodySpecRow.Cells(3).Value
        Dim BL As Double = dgvBodySpecRow.Cells(4).Value
        Dim TBL As Double = CType(txtTBL.Text, Double)
        Dim FRL As Double = CType(txtFRL.Text, Double)
        Dim MDDL As Double = CType(txtMDDL.Text, Double)
        Dim TWL As Double = CType(txtTWL.Text, Double)

        If TBL <= FRL Then
            txtFRL.Focus()
            txtFRL.SelectAll()
            XMessageBox.Show("TBL(Tank Bund Level) can not be lower or equal than FRL (Full Reservoir Level); check and reassign values!", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Warning)
            Return False
        ElseIf FRL <= MDDL Then

            txtMDDL.Focus()
            txtMDDL.SelectAll()
            XMessageBox.Show("FRL (Full Reservoir Level) can not be lower or equal than MDDL (Maximum Draw Down Level); check and reassign values!", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Warning)
            Return False
        ElseIf MDDL < TWL Then
            txtTWL.Focus()
            txtTWL.SelectAll()
            XMessageBox.Show("MDDL (Maximum Draw Down Level) can not be lower than TWL (Tail Water Level); check and reassign values!", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Warning)
            Return False
        ElseIf TBL <= TL Then
            dgvBodySpecRow.Cells(3).Selected = True
            XMessageBox.Show("Core TL(Top Level) can not be greater or equal than TBL(Tank Bund Level); check and reassign values!", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Warning)
            Return False
        ElseIf TL <= FRL Then
            dgvBodySpecRow.Cells(3).Selected = True
            XMessageBox.Show("Core TL(Top Level) can not be lower or equal than FRL (Full Reservoir Level); check and reassign values!", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Warning)
            Return False
        ElseIf BL >= TWL Then
            dgvBodySpecRow.Cells(4).Selected = True
            XMessageBox.Show("Core BL(Bottom Level) can not be greater or equal than TWL (Tail Water Level) check and reassign values!", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Warning)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Keeps retrying AutoCAD creation until it succeeds or the user picks Cancel, which leaves
    ''' ThisDrawing1 unset.
    ''' </summary>
    Private Sub bgAutoCAD_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgAutoCAD.DoWork
        Dim OpeningAcad As Boolean = False
        Do
            Try
                ' Set before creation so a retry choice in the Catch keeps the loop going, while
                ' success clears it and ends the loop.
                OpeningAcad = True
                Acad_Appln = New AcadApplication
                Acad_Appln.Application.Visible = True
                ThisDrawing1 = Acad_Appln.ActiveDocument
                OpeningAcad = False
            Catch ex As Exception
                If XMessageBox.Show("System resources are not sufficient to open AutoCAD." + Environment.NewLine() + "Suggest close some of your opened applications and retry or restart your system to fix the problem.", AT, XMessageBoxButtons.RetryCancel, XMessageBoxIcon.Error) = Windows.Forms.DialogResult.Retry Then
                    OpeningAcad = True
                Else
                    OpeningAcad = False
                    Exit Do
                End If
            End Try
        Loop While OpeningAcad = True
    End Sub

    Private Sub bgAutoCAD_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgAutoCAD.RunWorkerCompleted
        ' Without a drawing (the user cancelled AutoCAD's start) the panel stays waiting.
        If ThisDrawing1 Is Nothing Then Exit Sub
        ThisDrawing1.Application.WindowState = AcWindowState.acMax

        pbCADLoading.Visible = False
        pbCADLoading.SendToBack()

        btnBodySpecNext.Text = "Next"

        tsmnuOpen.Enabled = True

        dgvBodySpec.Enabled = True
        btnBodySpecNext.Enabled = True

        ' Each line's y is CLPt(1) minus the level's depth below TBL; with CLPt(1) = 0, TBL 100
        ' and FRL 98 the FRL line sits at y = -2.
        htWaterLines = New Hashtable
        ' The first row's Offset is the shared end x of all three water lines.
        Dim BodySpecRow As Material.BodySpecRow = dsMaterials.BodySpec.Rows.Item(0)


        Dim pts(3) As Double
        pts(0) = -200
        pts(1) = CLPt(1) - (Val(txtTBL.Text) - Val(txtFRL.Text))
        pts(2) = BodySpecRow.Offset
        pts(3) = CLPt(1) - (Val(txtTBL.Text) - Val(txtFRL.Text))
        Dim pline As AcadLWPolyline = ThisDrawing1.ModelSpace.AddLightWeightPolyline(pts)

        pline.color = ACAD_COLOR.acBlue
        pline.ConstantWidth = 0.511
        htWaterLines.Add("FRL", pline.Handle)

        pts(0) = -200
        pts(1) = CLPt(1) - (Val(txtTBL.Text) - Val(txtMDDL.Text))
        pts(2) = BodySpecRow.Offset
        pts(3) = CLPt(1) - (Val(txtTBL.Text) - Val(txtMDDL.Text))
        pline = ThisDrawing1.ModelSpace.AddLightWeightPolyline(pts)
        pline.color = ACAD_COLOR.acBlue
        pline.ConstantWidth = 0.711
        htWaterLines.Add("MDDL", pline.Handle)

        ' The TWL line starts at x = 200, on the opposite side from the FRL and MDDL lines, which
        ' start at x = -200.
        pts(0) = 200
        pts(1) = CLPt(1) - (Val(txtTBL.Text) - Val(txtTWL.Text))
        pts(2) = BodySpecRow.Offset
        pts(3) = CLPt(1) - (Val(txtTBL.Text) - Val(txtTWL.Text))
        pline = ThisDrawing1.ModelSpace.AddLightWeightPolyline(pts)
        pline.color = ACAD_COLOR.acBlue
        pline.ConstantWidth = 0.711
        htWaterLines.Add("TWL", pline.Handle)


        htPolyArray = New Hashtable

        ' The handle left in pline after each call is stored against that row, which lets
        ' reDrawBodyGeometry and dgvBodySpec_RowLeave find it later.
        For Each BodySpecRow In dsMaterials.BodySpec.Rows
            DrawTrapezium(pline, BodySpecRow.DS_Slope, BodySpecRow.US_Slope, BodySpecRow.TW, BodySpecRow.Offset, txtTBL.Text, BodySpecRow.TL, BodySpecRow.BL, CLPt)
            htPolyArray.Add(BodySpecRow, pline.Handle)
        Next

        ' Leave handlers are attached only here, after the lines and polylines they work with
        ' exist.
        AddHandler Me.txtTBL.Leave, AddressOf txtTBL_Leave
        AddHandler Me.txtFRL.Leave, AddressOf txtTBL_Leave
        AddHandler Me.txtMDDL.Leave, AddressOf txtTBL_Leave
        AddHandler Me.txtTWL.Leave, AddressOf txtTBL_Leave

        ThisDrawing1.Application.ZoomExtents()

    End Sub

    Private Sub dgvBodySpec_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBodySpec.CellEndEdit
        reDrawBodyGeometry()

    End Sub

    ''' <summary>
    ''' Rebuilds the current row's polyline as five vertices: top centre at Offset, top-left,
    ''' bottom-left, bottom-right, top-right, then closes it. With CLPt (0,0), TBL 100, TL 98, BL
    ''' 80, TW 4, US 2, DS 1.5: height 18, giving (0,-2), (-2,-2), (-38,-20), (29,-20), (2,-2).
    ''' </summary>
    Public Sub reDrawBodyGeometry()
        Try
            Dim pts(9) As Double
            Dim bodyDataRowView As DataRowView = BodySpecBindingSource.Current

            ' New rows and rows without a stored polyline are skipped; their shape is drawn when
            ' the row is left.
            If Not bodyDataRowView.IsNew Then
                Dim bodyRow As Material.BodySpecRow = bodyDataRowView.Row

                If htPolyArray.ContainsKey(bodyRow) Then
                    Dim polyLineHandle As String = htPolyArray(bodyRow)
                    Dim polyLine As AcadLWPolyline = ThisDrawing1.HandleToObject(polyLineHandle)

                    pts(0) = CLPt(0) + bodyRow.Offset
                    ' Relies on implicit conversion of the TBL text to a number.
                    pts(1) = CLPt(1) - (txtTBL.Text - bodyRow.TL)
                    pts(2) = pts(0) - (bodyRow.TW / 2)
                    pts(3) = pts(1)
                    pts(4) = pts(2) - bodyRow.US_Slope * (bodyRow.TL - bodyRow.BL)
                    pts(5) = pts(3) - (bodyRow.TL - bodyRow.BL)
                    ' Equals the top-right x plus the downstream run DS_Slope × height.
                    pts(6) = pts(4) + bodyRow.US_Slope * (bodyRow.TL - bodyRow.BL) + bodyRow.TW + bodyRow.DS_Slope * (bodyRow.TL - bodyRow.BL)
                    pts(7) = pts(5)
                    pts(8) = pts(0) + (bodyRow.TW / 2)
                    pts(9) = pts(1)
                    polyLine.Coordinates = pts
                    polyLine.Closed = True

                    ThisDrawing1.Application.Update()
                    ThisDrawing1.Application.ZoomExtents()
                Else

                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Draws a polyline only for a row not yet in htPolyArray, so revisiting a row never adds a
    ''' duplicate.
    ''' </summary>
    Private Sub dgvBodySpec_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBodySpec.RowLeave
        Dim BodyDataRowView As DataRowView = BodySpecBindingSource.Current
        Dim BodyRow As Material.BodySpecRow = BodyDataRowView.Row
        Dim pline As AcadLWPolyline
        Try
            If Not htPolyArray.ContainsKey(BodyRow) Then
                DrawTrapezium(pline, BodyRow.DS_Slope, BodyRow.US_Slope, BodyRow.TW, BodyRow.Offset, txtTBL.Text, BodyRow.TL, BodyRow.BL, CLPt)
                htPolyArray.Add(BodyRow, pline.Handle)
            End If
        Catch ex As Exception

        End Try

        ' Runs even when drawing failed above.
        ThisDrawing1.Application.Update()
        ThisDrawing1.Application.ZoomExtents()
    End Sub

    Private Sub MaterialsDataGridView_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles MaterialsDataGridView.DataError
        ' Selects the cell whose value failed to parse, so the user can see which entry to
        ' correct.
        MaterialsDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True

        XMessageBox.Show("Invalid Data", AT, XMessageBoxButtons.OK, XMessageBoxIcon.None)
    End Sub

    Private Sub dgvBodySpec_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvBodySpec.DataError
        dgvBodySpec.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True

        XMessageBox.Show("Invalid Data", AT, XMessageBoxButtons.OK, XMessageBoxIcon.None)
    End Sub

    Private Sub MelneraForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The inner Try lets Quit still run when Save fails; the outer one absorbs Quit
            ' failures, such as when AutoCAD never opened.
            Try
                ThisDrawing1.Save()
            Catch ex As Exception

            End Try
            ThisDrawing1.Application.Quit()
        Catch ex As Exception

        End Try
    End Sub
End Class
