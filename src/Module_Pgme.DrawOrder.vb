Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports System.Math

Partial Module Module_Pgme

    Private Const PI As Double = 3.14159265358979
    ''' <summary>
    ''' Draw's the Entity first.
    ''' </summary>
    Public Sub DrawOrder(ByVal entity As AcadEntity)
        Dim DictObj As Object
        Dim eid As Long()
        Dim SortEnts() As AcadObject
        Dim SortEnt As AcadObject
        Dim spaceDictionary As Object = ThisDrawing1.ModelSpace.GetExtensionDictionary
        On Error Resume Next
        DictObj = spaceDictionary.GetObject("ACAD_SORTENTS")
        On Error GoTo 0
        If DictObj Is Nothing Then
            DictObj = spaceDictionary.AddObject("ACAD_SORTENTS", "AcDbSortentsTable")
        End If
        ReDim eid(0)
        eid(0) = entity.ObjectID
        SortEnt = ThisDrawing1.ObjectIdToObject(eid(0))
        ReDim SortEnts(0)
        SortEnts(0) = SortEnt
        DictObj.MoveToBottom(SortEnts)
        System.GC.Collect()

    End Sub

    Public Function GetSlopeOfLine2D(ByVal p1() As Double, ByVal p2() As Double) As Double
        Dim acTx As Double
        If Round(p1(0) - p2(0), 4) <> 0 And Round(p1(1) - p2(1), 4) <> 0 Then
            If p2(0) - p1(0) > 0 And p2(1) - p1(1) > 0 Then  'If in first quadrant The angle reurns anticlkwise positive
                acTx = Atan((p2(1) - p1(1)) / (p2(0) - p1(0)))
            ElseIf p2(0) - p1(0) < 0 And p2(1) - p1(1) > 0 Then 'If in second quadrant The angle reurns anticlkwise positive
                acTx = PI + Atan((p2(1) - p1(1)) / (p2(0) - p1(0)))
            ElseIf p2(0) - p1(0) < 0 And p2(1) - p1(1) < 0 Then 'If in third quadrant The angle reurns anticlkwise positive
                acTx = PI + Atan((p2(1) - p1(1)) / (p2(0) - p1(0)))
            ElseIf p2(0) - p1(0) > 0 And p2(1) - p1(1) < 0 Then 'If in fourth quadrant The angle reurns anticlkwise positive
                acTx = (2 * PI) + Atan((p2(1) - p1(1)) / (p2(0) - p1(0)))
            End If
        Else
            If Round(p1(1) - p2(1), 4) < 0 Then ' In +ve y direction
                acTx = PI / 2
            ElseIf Round(p1(1) - p2(1), 4) > 0 Then ' In -ve y direction
                acTx = 3 * PI / 2
            ElseIf Round(p1(1) - p2(1), 4) = 0 And Round(p1(0) - p2(0), 4) > 0 Then 'In -ve x direction
                acTx = PI
            ElseIf Round(p1(1) - p2(1), 4) = 0 And Round(p1(0) - p2(0), 4) < 0 Then 'In +ve x direction
                acTx = 0
            Else
                MsgBox("Same Point or undefined")
            End If
        End If
        Return acTx
    End Function

End Module

Class DPoint
    Private _X As Double
    Private _Y As Double
    Sub New(ByVal x As Double, ByVal y As Double)
        _X = x
        _Y = y
    End Sub
    Public Property X() As Double
        Get
            Return _X
        End Get
        Set(ByVal value As Double)
            _X = value
        End Set
    End Property

    Public Property Y() As Double
        Get
            Return _Y
        End Get
        Set(ByVal value As Double)
            _Y = value
        End Set
    End Property
End Class
