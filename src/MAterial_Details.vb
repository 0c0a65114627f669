' Ties a grid of material rows to AutoCAD drawing objects, each row holding handles of a polyline
' and a text label. Selecting a row un-highlights the previous pair, finds the new pair from its
' handles and draws it at a heavier lineweight. Editing a cell, leaving a row and closing the form
' write the row's values back through the shared materialRow, Acpoly and Actxt.
Imports Autodesk.AutoCAD.Interop.Common

Public Class MAterial_Details

    Private Sub MAterial_Details_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub MaterialsDataGridView_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub MaterialsDataGridView_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub MaterialsDataGridView_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Stores the current row's Name, Density, Cee and Phi on its polyline through SetXData.
        SetXData(Acpoly, materialRow.Name, materialRow.Density, materialRow.Cee, materialRow.Phi)
    End Sub

    Private Sub MAterial_Details_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Writes the row name to its label and clears the highlight before closing.
        Actxt.TextString = materialRow.Name
        Acpoly.Lineweight = ACAD_LWEIGHT.acLnWt000
        Actxt.Lineweight = ACAD_LWEIGHT.acLnWt000
    End Sub

    Private Sub MaterialsDataGridView_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Try
                ' Resets the previous pair first; an error here, such as having no previous pair,
                ' is ignored so the new row is still highlighted.
                ThisDrawing1.Preferences.LineWeightDisplay = True
                Actxt.TextString = materialRow.Name
                Acpoly.Lineweight = ACAD_LWEIGHT.acLnWt000
                Actxt.Lineweight = ACAD_LWEIGHT.acLnWt000
                ThisDrawing1.Application.Update()
            Catch ex As Exception

            End Try

            Dim rowView As DataRowView = MaterialsBindingSource.Current

            materialRow = rowView.Row
            ' HandleToObject turns the stored handles into the polyline and text, which are
            ' thickened to mark the selection.
            Acpoly = ThisDrawing1.HandleToObject(materialRow.handle)
            Actxt = ThisDrawing1.HandleToObject(materialRow.TxtHandle)
            Acpoly.Lineweight = ACAD_LWEIGHT.acLnWt050
            Actxt.Lineweight = ACAD_LWEIGHT.acLnWt050
            ThisDrawing1.Application.Update()
        Catch ex As Exception

        End Try


    End Sub

    Private Sub MaterialsDataGridView_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)


        Try
            ' Refreshes the label with the possibly edited name and removes the highlight.
            Actxt.TextString = materialRow.Name
            Acpoly.Lineweight = ACAD_LWEIGHT.acLnWt000
            Actxt.Lineweight = ACAD_LWEIGHT.acLnWt000
            ThisDrawing1.Application.Update()
        Catch ex As Exception

        End Try

    End Sub
End Class
