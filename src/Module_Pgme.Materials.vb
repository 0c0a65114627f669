' Reads soil bodies and two reference lines from the open AutoCAD drawing into the
' dsMaterials.Materials table, and sets up the output file and layer visibility. The user first
' picks two open polylines, and each is tagged by its constant width so it can be told apart
' later. Each closed lightweight polyline then becomes one body: it is labelled with text at its
' centroid and gets a row holding its name, its handle, the label's handle and three values. Those
' values come from the polyline's xdata, or from defaults that SetXData writes back. All three
' scanning methods share the selection set named "SelSet", which each one recreates, and the
' module-level xtypeOut and xdataOut.
Option Strict Off
Option Explicit On

Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports System.Runtime.InteropServices.Marshal
Imports System.Math
Imports System.Data
Imports System.Object
Imports System.String
Imports System.IO
Imports System.Convert
Imports ProESTPlus

Partial Module Module_Pgme


    ''' <summary>
    ''' Rebuilds the table from scratch: it clears the rows and erases all text, then lists every
    ''' closed polyline, so each call yields one row per closed polyline.
    ''' </summary>
    Sub ReadMaterialSFromACAD()

        Dim pickedEntity As AcadEntity
        ThisDrawing1.Application.WindowState = AcWindowState.acMax
        Dim selSet As AcadSelectionSet
        Dim ent As AcadLWPolyline
        Dim FilterType(0) As Short
        Dim FilterData(0) As Object
        Dim Content As String
        Dim regBodyTemp As AcadRegion
        Dim labelText As AcadText


        ' A cancelled or failed pick throws, and the Catch turns that into "Nothing" so the prompt
        ' repeats instead of ending the method; only a lightweight polyline leaves the loop.
        Do
            Try
                XMessageBox.Show("Select Piezo Line on Drawing", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Information)

                ThisDrawing1.Utility.GetEntity(pickedEntity, Nothing, "Se lect Piezo Line on Drawing")
                Content = pickedEntity.ObjectName
            Catch ex As Exception
                Content = "Nothing"
            End Try

        Loop While Content <> "AcDbPolyline"

        PiezoLine = pickedEntity

        ' Width 0.511 is the marker that ViewProperties tests to call an open line the phreatic
        ' line.
        PiezoLine.ConstantWidth = 0.511

        Do
            Try
                XMessageBox.Show("Select Minimum Draw Down Level Line on Drawing", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Information)
                ThisDrawing1.Utility.GetEntity(pickedEntity, Nothing, "Select Minimum Draw Down Level Line on Drawing")
                Content = pickedEntity.ObjectName
            Catch ex As Exception
                Content = "Nothing"
            End Try

        Loop While Content <> "AcDbPolyline"

        MDDL_TWLLine = pickedEntity

        ' Width 0.711 only has to differ from 0.511, because ViewProperties reports every other
        ' open line as MDDL/TWL.
        MDDL_TWLLine.ConstantWidth = 0.711

        dsMaterials.Materials.Rows.Clear()

        Dim i As Integer = 0

        FilterType(0) = 0
        FilterData(0) = "Text"
        Try
            ' Item throws when no set has this name, which is ignored; deleting an existing set
            ' first lets Add reuse the name.
            ThisDrawing1.SelectionSets.Item("SelSet").Delete()
        Catch ex As Exception

        End Try
        selSet = ThisDrawing1.SelectionSets.Add("SelSet")
        ' Filter code 0 matches on entity type, so this selects every TEXT entity in the drawing
        ' and erases it, including labels from a previous run, so new labels are not stacked on
        ' old ones.
        selSet.Select(AcSelect.acSelectionSetAll, , , FilterType, FilterData)
        selSet.Erase()
        selSet.Clear()

        FilterData(0) = "LWPolyline"
        ' This pass also returns the two picked open lines, but the Closed test below skips them.
        selSet.Select(AcSelect.acSelectionSetAll, , , FilterType, FilterData)
        ' Set the properties of the lines

        For Each ent In selSet
            If ent.Closed = True Then
                ' Resetting before GetXData matters: a polyline without xdata leaves xtypeOut
                ' Nothing, which picks the default branch, instead of inheriting the previous
                ' polyline's data.
                xtypeOut = Nothing
                xdataOut = Nothing
                Try
                    ent.GetXData("", xtypeOut, xdataOut)

                Catch exp As Exception

                End Try
                ' Set the value of the text string

                Dim center(2) As Double
                Dim regionCentroid(1) As Double
                ' The polyline is turned into a temporary region only to read its 2D centroid, and
                ' the region is then deleted; for example, a closed square from (0,0) to (10,10)
                ' puts the label at (5,5,0).
                ConvertPolylineToRegion(ent, regBodyTemp)
                regionCentroid = regBodyTemp.Centroid
                center(0) = regionCentroid(0)
                center(1) = regionCentroid(1)
                center(2) = 0
                regBodyTemp.Delete()

                If xtypeOut Is Nothing Then
                    ' i counts only bodies that get a default name, so names run Body 1, Body 2 in
                    ' selection order even when other polylines already carry xdata.
                    i += 1
                    ' With the kg option checked, the first two defaults are 2000 and 3000 instead
                    ' of 20 and 30; the third is 35 either way.
                    If MelneraForm.tsmKg.Checked = True Then
                        ' Body Material Counter

                        labelText = ThisDrawing1.ModelSpace.AddText("Body " & i, center, 0.3)
                        dsMaterials.Materials.AddMaterialsRow("Body " & i, ent.Handle, labelText.Handle, 2000, 3000, 35)
                        SetXData(ent, "Body " & i, 2000, 3000, 35)
                    Else
                        labelText = ThisDrawing1.ModelSpace.AddText("Body " & i, center, 0.3)
                        dsMaterials.Materials.AddMaterialsRow("Body " & i, ent.Handle, labelText.Handle, 20, 30, 35)
                        SetXData(ent, "Body " & i, 20, 30, 35)
                    End If

                Else
                    ' If the stored xdata cannot be read as a name plus three values, the label
                    ' just added is removed, the body gets a new name and the default values, and
                    ' SetXData overwrites its xdata.
                    Try
                        Dim MaterialName As String = "UnnamedBody"
                        Try
                            ' If xdataOut has no element 2, the inner Catch keeps "UnnamedBody";
                            ' if xdataOut(1) cannot be indexed as three values, the outer Catch
                            ' runs instead.
                            MaterialName = xdataOut(2)
                        Catch ex As Exception

                        End Try
                        labelText = ThisDrawing1.ModelSpace.AddText(MaterialName, center, 0.3)
                        ' Set the handle of the text
                        dsMaterials.Materials.AddMaterialsRow(MaterialName, ent.Handle, labelText.Handle, xdataOut(1)(0), xdataOut(1)(1), xdataOut(1)(2))
                    Catch exx As Exception
                        labelText.Delete()
                        i += 1
                        If MelneraForm.tsmKg.Checked = True Then
                            ' Body Material Counter

                            labelText = ThisDrawing1.ModelSpace.AddText("Body " & i, center, 0.3)
                            dsMaterials.Materials.AddMaterialsRow("Body " & i, ent.Handle, labelText.Handle, 2000, 3000, 35)
                            SetXData(ent, "Body " & i, 2000, 3000, 35)
                        Else
                            labelText = ThisDrawing1.ModelSpace.AddText("Body " & i, center, 0.3)
                            dsMaterials.Materials.AddMaterialsRow("Body " & i, ent.Handle, labelText.Handle, 20, 30, 35)
                            SetXData(ent, "Body " & i, 20, 30, 35)
                        End If

                    End Try

                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Unlike the reader, this neither clears the table nor erases text: polylines that have xdata
    ''' are left alone, and only untagged closed ones are labelled and added. Each open polyline is
    ''' shown in turn with a message.
    ''' </summary>
    Sub ViewProperties(ByRef x)
        ThisDrawing1.Application.WindowState = AcWindowState.acMax

        Dim selSet As AcadSelectionSet
        Dim ent As AcadLWPolyline
        Dim FilterType(0) As Short
        Dim FilterData(0) As Object
        Dim regBodyTemp As AcadRegion
        Dim labelText As AcadText

        FilterType(0) = 0
        FilterData(0) = "LWPolyline"
        Try
            ThisDrawing1.SelectionSets.Item("SelSet").Delete()
        Catch ex As Exception

        End Try
        selSet = ThisDrawing1.SelectionSets.Add("SelSet")
        selSet.Select(AcSelect.acSelectionSetAll, , , FilterType, FilterData)
        ' Set the properties of the lines

        Dim i As Integer = 0
        For Each ent In selSet
            If ent.Closed = True Then
                xtypeOut = Nothing
                xdataOut = Nothing
                Try
                    ent.GetXData("", xtypeOut, xdataOut)

                Catch exp As Exception

                End Try
                ' Set the value of the text string

                Dim center(2) As Double
                Dim regionCentroid(1) As Double
                ConvertPolylineToRegion(ent, regBodyTemp)
                regionCentroid = regBodyTemp.Centroid
                center(0) = regionCentroid(0)
                center(1) = regionCentroid(1)
                center(2) = 0
                regBodyTemp.Delete()

                If xtypeOut Is Nothing Then
                    i += 1
                    If MelneraForm.tsmKg.Checked = True Then
                        ' Body Material Counter

                        labelText = ThisDrawing1.ModelSpace.AddText("Body " & i, center, 0.3)
                        dsMaterials.Materials.AddMaterialsRow("Body " & i, ent.Handle, labelText.Handle, 2000, 3000, 35)
                        SetXData(ent, "Body " & i, 2000, 3000, 35)
                    Else
                        labelText = ThisDrawing1.ModelSpace.AddText("Body " & i, center, 0.3)
                        dsMaterials.Materials.AddMaterialsRow("Body " & i, ent.Handle, labelText.Handle, 20, 30, 35)
                        SetXData(ent, "Body " & i, 20, 30, 35)
                    End If

                End If
            Else                            ' Open polyline
                ' This repeats the outer Else condition, so it is always true here.
                If ent.Closed = False Then
                    ' Change the color of the open polyline
                    ent.color = ACAD_COLOR.acGreen
                    ' The refresh shows the green colour before the modal message box blocks.
                    ThisDrawing1.Application.Update()
                    ThisDrawing1.Application.WindowState = AcWindowState.acMax
                    ' Prompt the user
                    If ent.ConstantWidth = 0.511 Then
                        XMessageBox.Show("Phreatic Line", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Information)
                    Else
                        XMessageBox.Show("MDDL/TWL Line", AT, XMessageBoxButtons.OK, XMessageBoxIcon.Information)
                    End If
                    ' After the message closes, the line is left blue rather than its earlier
                    ' colour.
                    ent.color = ACAD_COLOR.acBlue
                End If
            End If

        Next


    End Sub

    ''' <summary>
    ''' Does the same closed-polyline scan as ViewProperties, without handling open lines. New
    ''' bodies are named "Additional Body n" with larger 0.4 text, and the counter starts at 1 on
    ''' each call.
    ''' </summary>
    Sub refreshMaterials()


        Dim selSet As AcadSelectionSet
        Dim ent As AcadLWPolyline
        Dim FilterType(0) As Short
        Dim FilterData(0) As Object
        ThisDrawing1.Application.WindowState = AcWindowState.acMax
        Dim regBodyTemp As AcadRegion
        Dim labelText As AcadText

        FilterType(0) = 0
        FilterData(0) = "LWPolyline"
        Try
            ThisDrawing1.SelectionSets.Item("SelSet").Delete()
        Catch ex As Exception

        End Try
        selSet = ThisDrawing1.SelectionSets.Add("SelSet")
        selSet.Select(AcSelect.acSelectionSetAll, , , FilterType, FilterData)
        ' Set the properties of the lines

        Dim i As Integer = 0
        For Each ent In selSet
            If ent.Closed = True Then
                xtypeOut = Nothing
                xdataOut = Nothing

                Try
                    ent.GetXData("", xtypeOut, xdataOut)

                Catch exp As Exception

                End Try
                ' Set the value of the text string

                Dim center(2) As Double
                Dim regionCentroid(1) As Double
                ConvertPolylineToRegion(ent, regBodyTemp)
                regionCentroid = regBodyTemp.Centroid
                center(0) = regionCentroid(0)
                center(1) = regionCentroid(1)
                center(2) = 0
                regBodyTemp.Delete()

                ' Polylines that already carry xdata produce no row here, so only newly drawn
                ' bodies are added to the existing table.
                If xtypeOut Is Nothing Then
                    i += 1
                    If MelneraForm.tsmKg.Checked = True Then
                        ' Body Material Counter
                        labelText = ThisDrawing1.ModelSpace.AddText("Additional Body " & i, center, 0.4)
                        dsMaterials.Materials.AddMaterialsRow("Additional Body " & i, ent.Handle, labelText.Handle, 2000, 3000, 35)
                        SetXData(ent, "Additional Body " & i, 2000, 3000, 35)
                    Else
                        labelText = ThisDrawing1.ModelSpace.AddText("Additional Body " & i, center, 0.4)
                        dsMaterials.Materials.AddMaterialsRow("Additional Body " & i, ent.Handle, labelText.Handle, 20, 30, 35)
                        SetXData(ent, "Additional Body " & i, 20, 30, 35)
                    End If

                End If

            End If

        Next


    End Sub


    ''' <summary>
    ''' Builds the output file path in the drawing's folder from the checked analysis option, tested
    ''' in a fixed order so the first checked one wins. If none is checked, DataOutputFilePath keeps
    ''' its previous value.
    ''' </summary>
    Sub FileManager(ByRef x)

        If MelneraForm.rbDrawDownNormal.Checked = True Then
            DataOutputFilePath = ThisDrawing1.Path & "\1.Output_Drawdown_Normal.txt"
        ElseIf MelneraForm.rbSteadySeepageNormal.Checked = True Then
            DataOutputFilePath = ThisDrawing1.Path & "\2.Output_SteadySeepage_Normal.txt"
        ElseIf MelneraForm.rbDrawDownEQ.Checked = True Then
            DataOutputFilePath = ThisDrawing1.Path & "\3.Output_Drawdown_Earthquake.txt"
        ElseIf MelneraForm.rbSteadySeepageEQ.Checked = True Then
            DataOutputFilePath = ThisDrawing1.Path & "\4.Output_SteadySeepage_Earthquake.txt"
        End If


        ' Errors are suppressed, so nothing here reports a failed open; on success, file number 1
        ' is opened for output, which truncates an existing file.
        On Error Resume Next
        FileOpen(1, DataOutputFilePath, OpenMode.Output)

    End Sub

    ''' <summary>
    ''' Turns on layer "0" and turns every other layer off, hiding whatever is drawn on them.
    ''' </summary>
    Sub LayerManager(ByRef x)
        Dim NumLayers As Short
        ' Layers are indexed from 0 to Count - 1, so the loop visits each layer once.
        NumLayers = ThisDrawing1.Layers.Count - 1
        For Y1 = 0 To NumLayers
            If ThisDrawing1.Layers.Item(Y1).Name = "0" Then
                ThisDrawing1.Layers.Item(Y1).LayerOn = True
            Else
                ThisDrawing1.Layers.Item(Y1).LayerOn = False
            End If
        Next
    End Sub

End Module
