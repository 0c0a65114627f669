' Stand-in for AutoCAD's COM interop (Autodesk.AutoCAD.Interop.Common): the entities and enums
' that SlopeAnaly calls, and nothing else. It is not AutoCAD: no drawing window, no DWG, no
' rendering. Areas, centroids and region booleans are handed on to NetTopologySuite.
Imports System.Globalization
Imports NetTopologySuite.Geometries
Imports NetTopologySuite.Geometries.Utilities

Namespace Autodesk.AutoCAD.Interop.Common

    Public Enum ACAD_COLOR
        acGreen = 3
        acBlue = 5
    End Enum

    Public Enum ACAD_LWEIGHT
        acLnWt000 = 0
        acLnWt050 = 50
        acLnWt053 = 53
    End Enum

    Public Enum AcBooleanType
        acUnion = 0
        acIntersection = 1
        acSubtraction = 2
    End Enum

    ''' <summary>
    ''' AutoCAD also defines acExtendOtherEntity as 2, which this stub omits. IntersectWith here
    ''' extends nothing when it is passed 2.
    ''' </summary>
    Public Enum AcExtendOption
        acExtendNone = 0
        acExtendThisEntity = 1
        acExtendBoth = 3
    End Enum

    Public Enum AcRegenType
        acActiveViewport = 0
    End Enum

    Public Enum AcSelect
        acSelectionSetAll = 5
    End Enum

    Public Enum AcWindowState
        acMin = 2
        acMax = 3
    End Enum

    Public Class AcadObject
        Friend Doc As AcadDocument
        Friend Deleted As Boolean
        Private _handle As String
        Private _id As Long
        Private xTypes As Short()
        Private xValues As Object()

        Public ReadOnly Property Handle() As String
            Get
                Return _handle
            End Get
        End Property

        Public ReadOnly Property ObjectID() As Long
            Get
                Return _id
            End Get
        End Property

        Public Overridable ReadOnly Property ObjectName() As String
            Get
                Return "AcDbObject"
            End Get
        End Property

        Friend Sub SetHandle(ByVal number As Long)
            _handle = number.ToString("X")
            _id = 2130000000L + number
        End Sub

        Public Sub Delete()
            If Deleted Then Throw New InvalidOperationException("Object was erased")
            Deleted = True
            Doc.Forget(Me)
        End Sub

        Public Sub [Erase]()
            Delete()
        End Sub

        ''' <summary>
        ''' AutoCAD keeps extended data separately for each registered application, so setting one
        ''' application's groups leaves the others' groups in place. This stub replaces every stored
        ''' group with the new arrays.
        ''' </summary>
        Public Sub SetXData(ByVal XDataType As Object, ByVal XDataValue As Object)
            Dim t As Short() = CType(XDataType, Array).Cast(Of Object).Select(Function(v) CShort(v)).ToArray()
            xTypes = t
            xValues = CopyValues(CType(XDataValue, Array).Cast(Of Object).ToArray())
        End Sub

        ''' <summary>Returns copies of every group; both stay Nothing when there is no xdata.</summary>
        Public Sub GetXData(ByVal AppName As String, ByRef XDataType As Object, ByRef XDataValue As Object)
            ' AppName is ignored, and every stored group is returned. AutoCAD returns only the
            ' groups registered under the named application.
            If xTypes Is Nothing Then
                XDataType = Nothing
                XDataValue = Nothing
            Else
                XDataType = xTypes.Clone()
                XDataValue = CopyValues(xValues)
            End If
        End Sub

        Private Shared Function CopyValues(ByVal values As Object()) As Object()
            Return values.Select(Function(v) If(TypeOf v Is Array, CType(v, Array).Clone(), v)).ToArray()
        End Function

        Friend Function XDataText() As String
            If xTypes Is Nothing Then Return Nothing
            Dim parts As New List(Of String)
            For i As Integer = 0 To xTypes.Length - 1
                Dim v As Object = xValues(i)
                Dim text As String
                If TypeOf v Is Array Then
                    text = "P" & String.Join(",", CType(v, Array).Cast(Of Object).Select(Function(d) Num(CDbl(d))))
                ElseIf TypeOf v Is String Then
                    text = "S" & CStr(v)
                Else
                    text = "R" & Num(CDbl(v))
                End If
                parts.Add(xTypes(i) & "=" & text)
            Next
            Return String.Join(vbTab, parts)
        End Function

        Friend Sub ReadXData(ByVal fields As String())
            Dim t As New List(Of Short), v As New List(Of Object)
            For Each f As String In fields
                Dim eq As Integer = f.IndexOf("="c)
                t.Add(Short.Parse(f.Substring(0, eq)))
                Dim kind As Char = f(eq + 1), text As String = f.Substring(eq + 2)
                If kind = "P"c Then
                    v.Add(text.Split(","c).Select(AddressOf ToNum).ToArray())
                ElseIf kind = "R"c Then
                    v.Add(ToNum(text))
                Else
                    v.Add(text)
                End If
            Next
            xTypes = t.ToArray()
            xValues = v.ToArray()
        End Sub

        Friend Overridable Sub CopyState()
            If xValues IsNot Nothing Then
                xTypes = CType(xTypes.Clone(), Short())
                xValues = CopyValues(xValues)
            End If
        End Sub

        Friend Shared Function Num(ByVal d As Double) As String
            Return d.ToString("R", CultureInfo.InvariantCulture)
        End Function

        Friend Shared Function ToNum(ByVal s As String) As Double
            Return Double.Parse(s, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>A point is a 3-element array; any other size is refused, as AutoCAD refuses it.</summary>
        Friend Shared Function Point3(ByVal p As Object) As Double()
            Dim a As Array = TryCast(p, Array)
            If a Is Nothing OrElse a.Length <> 3 Then Throw New ArgumentException("Invalid argument: a point needs three coordinates")
            Return a.Cast(Of Object).Select(Function(v) CDbl(v)).ToArray()
        End Function
    End Class

    Public Class AcadEntity
        Inherits AcadObject
        Public Property Layer As String
        Public Property Color As ACAD_COLOR
        Public Property Lineweight As ACAD_LWEIGHT
        Private highlighted As Boolean

        ''' <summary>
        ''' This only records the flag, and nothing is redrawn. In AutoCAD the entity is shown
        ''' highlighted on screen.
        ''' </summary>
        Public Sub Highlight(ByVal HighlightFlag As Boolean)
            highlighted = HighlightFlag
        End Sub

        Public Function Copy() As Object
            Dim c As AcadEntity = CType(MemberwiseClone(), AcadEntity)
            c.CopyState()
            Doc.Register(c)
            Return c
        End Function

        ''' <summary>Crossings as flat x,y,z triples; an empty array (UBound -1) when there is none.</summary>
        Public Function IntersectWith(ByVal IntersectObject As Object, ByVal option_ As AcExtendOption) As Object
            Dim other As AcadEntity = CType(IntersectObject, AcadEntity)
            Dim mine As List(Of Piece) = Pieces(option_ = AcExtendOption.acExtendThisEntity OrElse option_ = AcExtendOption.acExtendBoth)
            Dim theirs As List(Of Piece) = other.Pieces(option_ = AcExtendOption.acExtendBoth)
            Dim found As New List(Of Double())
            For Each a As Piece In mine
                For Each b As Piece In theirs
                    For Each p As Double() In Piece.Cross(a, b)
                        If Not found.Any(Function(q) Math.Abs(q(0) - p(0)) < 0.000000001 AndAlso Math.Abs(q(1) - p(1)) < 0.000000001) Then found.Add(p)
                    Next
                Next
            Next
            ' Z is written as 0 for every crossing. AutoCAD reports the crossing's actual Z, which
            ' differs for entities that lie off the XY plane.
            Return found.SelectMany(Function(p) New Double() {p(0), p(1), 0}).ToArray()
        End Function

        ''' <summary>The straight and circular pieces of the entity, stretched to infinity where extended.</summary>
        Friend Overridable Function Pieces(ByVal extend As Boolean) As List(Of Piece)
            Return New List(Of Piece)
        End Function

        ''' <summary>The entity's shape for measuring distances to a picked point.</summary>
        Friend Overridable Function Shape() As Geometry
            Return Nothing
        End Function

        Friend Overridable Function Kind() As String
            Return ""
        End Function

        Friend Overridable Function DataText() As String
            Return ""
        End Function

        Friend Overridable Sub ReadData(ByVal fields As String())
        End Sub
    End Class

    Public Class AcadLWPolyline
        Inherits AcadEntity
        ''' <summary>
        ''' Only X,Y vertex pairs are kept. There are no bulges or per-vertex widths, so every
        ''' segment is straight. AutoCAD lightweight polylines can also hold arc segments.
        ''' </summary>
        Private pts As Double() = New Double() {}
        Public Property Closed As Boolean
        Public Property ConstantWidth As Double

        Public Overrides ReadOnly Property ObjectName() As String
            Get
                Return "AcDbPolyline"
            End Get
        End Property

        Public Property Coordinates() As Object
            Get
                Return pts.Clone()
            End Get
            Set(ByVal value As Object)
                Dim a As Array = CType(value, Array)
                If a.Length Mod 2 <> 0 OrElse a.Length < 4 Then Throw New ArgumentException("Invalid argument: coordinates")
                pts = a.Cast(Of Object).Select(Function(v) CDbl(v)).ToArray()
            End Set
        End Property

        Public ReadOnly Property Coordinate(ByVal Index As Integer) As Double()
            Get
                Return New Double() {pts(2 * Index), pts(2 * Index + 1)}
            End Get
        End Property

        Friend Overrides Sub CopyState()
            MyBase.CopyState()
            pts = CType(pts.Clone(), Double())
        End Sub

        Friend Overrides Function Pieces(ByVal extend As Boolean) As List(Of Piece)
            Dim list As New List(Of Piece)
            Dim n As Integer = pts.Length \ 2
            For i As Integer = 0 To n - 2
                list.Add(Piece.Segment(pts(2 * i), pts(2 * i + 1), pts(2 * i + 2), pts(2 * i + 3)))
            Next
            If Closed AndAlso n > 2 Then
                list.Add(Piece.Segment(pts(2 * n - 2), pts(2 * n - 1), pts(0), pts(1)))
            ElseIf extend AndAlso list.Count > 0 Then
                list(0).TMin = Double.NegativeInfinity
                list(list.Count - 1).TMax = Double.PositiveInfinity
            End If
            Return list
        End Function

        Friend Function Points() As List(Of Coordinate)
            Dim list As New List(Of Coordinate)
            For i As Integer = 0 To pts.Length \ 2 - 1
                list.Add(New Coordinate(pts(2 * i), pts(2 * i + 1)))
            Next
            Return list
        End Function

        Friend Overrides Function Shape() As Geometry
            Dim c As List(Of Coordinate) = Points()
            If Closed Then c.Add(c(0))
            Return Geo.Factory.CreateLineString(c.ToArray())
        End Function

        Friend Overrides Function Kind() As String
            Return "LWPOLYLINE"
        End Function

        Friend Overrides Function DataText() As String
            Return If(Closed, "1", "0") & vbTab & Num(ConstantWidth) & vbTab & String.Join(" ", pts.Select(AddressOf Num))
        End Function

        Friend Overrides Sub ReadData(ByVal fields As String())
            Closed = fields(0) = "1"
            ConstantWidth = ToNum(fields(1))
            pts = fields(2).Split(" "c).Select(AddressOf ToNum).ToArray()
        End Sub
    End Class

    Public Class AcadLine
        Inherits AcadEntity
        Private p1 As Double(), p2 As Double()

        Friend Sub New(ByVal StartPoint As Double(), ByVal EndPoint As Double())
            p1 = StartPoint
            p2 = EndPoint
        End Sub

        Public Overrides ReadOnly Property ObjectName() As String
            Get
                Return "AcDbLine"
            End Get
        End Property

        ''' <summary>
        ''' This is read-only here, as is EndPoint. In AutoCAD both line endpoints can also be set.
        ''' </summary>
        Public ReadOnly Property StartPoint() As Object
            Get
                Return p1.Clone()
            End Get
        End Property

        Public ReadOnly Property EndPoint() As Object
            Get
                Return p2.Clone()
            End Get
        End Property

        ''' <summary>Direction from start to end, 0 to 2 pi.</summary>
        Public ReadOnly Property Angle() As Double
            Get
                Dim a As Double = Math.Atan2(p2(1) - p1(1), p2(0) - p1(0))
                Return If(a < 0, a + 2 * Math.PI, a)
            End Get
        End Property

        Friend Overrides Sub CopyState()
            MyBase.CopyState()
            p1 = CType(p1.Clone(), Double())
            p2 = CType(p2.Clone(), Double())
        End Sub

        Friend Overrides Function Pieces(ByVal extend As Boolean) As List(Of Piece)
            Dim s As Piece = Piece.Segment(p1(0), p1(1), p2(0), p2(1))
            If extend Then
                s.TMin = Double.NegativeInfinity
                s.TMax = Double.PositiveInfinity
            End If
            Return New List(Of Piece) From {s}
        End Function

        Friend Overrides Function Shape() As Geometry
            Return Geo.Factory.CreateLineString(New Coordinate() {New Coordinate(p1(0), p1(1)), New Coordinate(p2(0), p2(1))})
        End Function

        Friend Overrides Function Kind() As String
            Return "LINE"
        End Function

        Friend Overrides Function DataText() As String
            Return String.Join(" ", p1.Concat(p2).Select(AddressOf Num))
        End Function

        Friend Overrides Sub ReadData(ByVal fields As String())
            Dim v As Double() = fields(0).Split(" "c).Select(AddressOf ToNum).ToArray()
            p1 = v.Take(3).ToArray()
            p2 = v.Skip(3).ToArray()
        End Sub
    End Class

    ''' <summary>Runs counterclockwise from the start angle to the end angle, in radians.</summary>
    Public Class AcadArc
        Inherits AcadEntity
        Private c As Double(), r As Double, sa As Double, ea As Double

        Friend Sub New(ByVal Center As Double(), ByVal Radius As Double, ByVal StartAngle As Double, ByVal EndAngle As Double)
            c = Center
            r = Radius
            sa = Geo.Norm(StartAngle)
            ea = Geo.Norm(EndAngle)
        End Sub

        Public Overrides ReadOnly Property ObjectName() As String
            Get
                Return "AcDbArc"
            End Get
        End Property

        Private ReadOnly Property Sweep() As Double
            Get
                Dim s As Double = Geo.Norm(ea - sa)
                Return If(s = 0, 2 * Math.PI, s)
            End Get
        End Property

        Public ReadOnly Property StartPoint() As Object
            Get
                Return New Double() {c(0) + r * Math.Cos(sa), c(1) + r * Math.Sin(sa), 0}
            End Get
        End Property

        Public ReadOnly Property EndPoint() As Object
            Get
                Return New Double() {c(0) + r * Math.Cos(ea), c(1) + r * Math.Sin(ea), 0}
            End Get
        End Property

        Public ReadOnly Property ArcLength() As Double
            Get
                Return r * Sweep
            End Get
        End Property

        Friend Overrides Sub CopyState()
            MyBase.CopyState()
            c = CType(c.Clone(), Double())
        End Sub

        Friend Overrides Function Pieces(ByVal extend As Boolean) As List(Of Piece)
            Return New List(Of Piece) From {Piece.Arc(c(0), c(1), r, sa, If(extend, 2 * Math.PI, Sweep))}
        End Function

        ''' <summary>Points along the arc, close enough for areas and centroids.</summary>
        Friend Function Points() As List(Of Coordinate)
            Dim n As Integer = Math.Max(8, CInt(Math.Ceiling(Sweep / (Math.PI / 720))))
            Dim list As New List(Of Coordinate)
            For i As Integer = 0 To n
                Dim a As Double = sa + Sweep * i / n
                list.Add(New Coordinate(c(0) + r * Math.Cos(a), c(1) + r * Math.Sin(a)))
            Next
            Return list
        End Function

        Friend Overrides Function Shape() As Geometry
            Return Geo.Factory.CreateLineString(Points().ToArray())
        End Function

        Friend Overrides Function Kind() As String
            Return "ARC"
        End Function

        Friend Overrides Function DataText() As String
            Return String.Join(" ", c.Concat(New Double() {r, sa, ea}).Select(AddressOf Num))
        End Function

        Friend Overrides Sub ReadData(ByVal fields As String())
            Dim v As Double() = fields(0).Split(" "c).Select(AddressOf ToNum).ToArray()
            c = v.Take(3).ToArray()
            r = v(3)
            sa = v(4)
            ea = v(5)
        End Sub
    End Class

    ''' <summary>An entity placed at one point: a text or a point.</summary>
    Public MustInherit Class AcadPlacedEntity
        Inherits AcadEntity
        Protected at As Double()

        Friend Overrides Sub CopyState()
            MyBase.CopyState()
            at = CType(at.Clone(), Double())
        End Sub

        Friend Overrides Function Shape() As Geometry
            Return Geo.Factory.CreatePoint(New Coordinate(at(0), at(1)))
        End Function
    End Class

    Public Class AcadText
        Inherits AcadPlacedEntity
        Public Property TextString As String
        Public Property Height As Double

        Friend Sub New(ByVal text As String, ByVal point As Double(), ByVal size As Double)
            TextString = text
            at = point
            Height = size
        End Sub

        Public Overrides ReadOnly Property ObjectName() As String
            Get
                Return "AcDbText"
            End Get
        End Property

        Friend Overrides Function Kind() As String
            Return "TEXT"
        End Function

        Friend Overrides Function DataText() As String
            Return String.Join(" ", at.Concat(New Double() {Height}).Select(AddressOf Num)) & vbTab & TextString
        End Function

        Friend Overrides Sub ReadData(ByVal fields As String())
            Dim v As Double() = fields(0).Split(" "c).Select(AddressOf ToNum).ToArray()
            at = v.Take(3).ToArray()
            Height = v(3)
            TextString = fields(1)
        End Sub
    End Class

    Public Class AcadPoint
        Inherits AcadPlacedEntity

        Friend Sub New(ByVal point As Double())
            at = point
        End Sub

        Public Overrides ReadOnly Property ObjectName() As String
            Get
                Return "AcDbPoint"
            End Get
        End Property

        Friend Overrides Function Kind() As String
            Return "POINT"
        End Function

        Friend Overrides Function DataText() As String
            Return String.Join(" ", at.Select(AddressOf Num))
        End Function

        Friend Overrides Sub ReadData(ByVal fields As String())
            at = fields(0).Split(" "c).Select(AddressOf ToNum).ToArray()
        End Sub
    End Class

    ''' <summary>An area bounded by closed loops, held as a NetTopologySuite polygon.</summary>
    Public Class AcadRegion
        Inherits AcadEntity
        Friend Area_ As Geometry

        Friend Sub New(ByVal g As Geometry)
            Area_ = g
        End Sub

        Public Overrides ReadOnly Property ObjectName() As String
            Get
                Return "AcDbRegion"
            End Get
        End Property

        Public ReadOnly Property Area() As Double
            Get
                Return Area_.Area
            End Get
        End Property

        Public ReadOnly Property Centroid() As Object
            Get
                If Area_.IsEmpty Then Return New Double() {0, 0}
                Dim p As Point = Area_.Centroid
                Return New Double() {p.X, p.Y}
            End Get
        End Property

        ''' <summary>Changes this region in place and deletes the other one.</summary>
        Public Sub [Boolean](ByVal Operation As AcBooleanType, ByVal Object_ As AcadRegion)
            Dim other As Geometry = Object_.Area_
            Select Case Operation
                Case AcBooleanType.acUnion
                    Area_ = Area_.Union(other)
                Case AcBooleanType.acIntersection
                    Area_ = Area_.Intersection(other)
                Case Else
                    Area_ = Area_.Difference(other)
            End Select
            Area_ = Geo.Factory.BuildGeometry(PolygonExtracter.GetPolygons(Area_))
            Object_.Delete()
        End Sub

        ''' <summary>The edges as lines in ring order, added to the drawing; the region stays.</summary>
        Public Function Explode() As Object
            Dim lines As New List(Of Object)
            For Each ring As LineString In Rings()
                Dim c As Coordinate() = ring.Coordinates
                For i As Integer = 0 To c.Length - 2
                    Dim l As New AcadLine(New Double() {c(i).X, c(i).Y, 0}, New Double() {c(i + 1).X, c(i + 1).Y, 0})
                    Doc.Register(l)
                    lines.Add(l)
                Next
            Next
            Return lines.ToArray()
        End Function

        Private Function Rings() As List(Of LineString)
            Dim list As New List(Of LineString)
            For Each p As Polygon In PolygonExtracter.GetPolygons(Area_)
                list.Add(p.ExteriorRing)
                list.AddRange(p.InteriorRings)
            Next
            Return list
        End Function

        Friend Overrides Sub CopyState()
            MyBase.CopyState()
            Area_ = Area_.Copy()
        End Sub

        Friend Overrides Function Pieces(ByVal extend As Boolean) As List(Of Piece)
            Dim list As New List(Of Piece)
            For Each ring As LineString In Rings()
                Dim c As Coordinate() = ring.Coordinates
                For i As Integer = 0 To c.Length - 2
                    list.Add(Piece.Segment(c(i).X, c(i).Y, c(i + 1).X, c(i + 1).Y))
                Next
            Next
            Return list
        End Function

        Friend Overrides Function Shape() As Geometry
            Return If(Area_.IsEmpty, Area_, Area_.Boundary)
        End Function

        Friend Overrides Function Kind() As String
            Return "REGION"
        End Function

        Friend Overrides Function DataText() As String
            Return New NetTopologySuite.IO.WKTWriter().Write(Area_)
        End Function

        Friend Overrides Sub ReadData(ByVal fields As String())
            Area_ = New NetTopologySuite.IO.WKTReader().Read(fields(0))
        End Sub
    End Class

    ''' <summary>A straight piece (parameter range TMin to TMax over the points) or a circular one.</summary>
    Friend Class Piece
        Public IsArc As Boolean
        Public X1, Y1, X2, Y2 As Double
        Public TMin As Double = 0, TMax As Double = 1
        Public CX, CY, R, SA, Sweep As Double
        Private Const Tol As Double = 0.000000001

        Public Shared Function Segment(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double) As Piece
            Return New Piece With {.X1 = x1, .Y1 = y1, .X2 = x2, .Y2 = y2}
        End Function

        Public Shared Function Arc(ByVal cx As Double, ByVal cy As Double, ByVal r As Double, ByVal sa As Double, ByVal sweep As Double) As Piece
            Return New Piece With {.IsArc = True, .CX = cx, .CY = cy, .R = r, .SA = sa, .Sweep = sweep}
        End Function

        Public Shared Function Cross(ByVal a As Piece, ByVal b As Piece) As List(Of Double())
            If a.IsArc AndAlso b.IsArc Then Return New List(Of Double())
            If a.IsArc Then Return Cross(b, a)
            If b.IsArc Then Return a.CrossArc(b)
            Return a.CrossSegment(b)
        End Function

        Private Function InRange(ByVal t As Double, ByVal length As Double) As Boolean
            Dim slack As Double = Tol / Math.Max(length, Tol)
            Return t >= TMin - slack AndAlso t <= TMax + slack
        End Function

        Private Function CrossSegment(ByVal b As Piece) As List(Of Double())
            Dim found As New List(Of Double())
            Dim dx As Double = X2 - X1, dy As Double = Y2 - Y1
            Dim ex As Double = b.X2 - b.X1, ey As Double = b.Y2 - b.Y1
            Dim den As Double = dx * ey - dy * ex
            Dim la As Double = Math.Sqrt(dx * dx + dy * dy), lb As Double = Math.Sqrt(ex * ex + ey * ey)
            If Math.Abs(den) <= 0.000000000001 * la * lb Then Return found
            Dim t As Double = ((b.X1 - X1) * ey - (b.Y1 - Y1) * ex) / den
            Dim u As Double = ((b.X1 - X1) * dy - (b.Y1 - Y1) * dx) / den
            If InRange(t, la) AndAlso b.InRange(u, lb) Then found.Add(New Double() {X1 + t * dx, Y1 + t * dy})
            Return found
        End Function

        Private Function CrossArc(ByVal b As Piece) As List(Of Double())
            Dim found As New List(Of Double())
            Dim dx As Double = X2 - X1, dy As Double = Y2 - Y1
            Dim fx As Double = X1 - b.CX, fy As Double = Y1 - b.CY
            Dim qa As Double = dx * dx + dy * dy
            Dim qb As Double = 2 * (fx * dx + fy * dy)
            Dim qc As Double = fx * fx + fy * fy - b.R * b.R
            Dim disc As Double = qb * qb - 4 * qa * qc
            If disc < -Tol * qa * b.R * b.R Then Return found
            Dim root As Double = Math.Sqrt(Math.Max(0, disc))
            For Each t As Double In New Double() {(-qb - root) / (2 * qa), (-qb + root) / (2 * qa)}
                If Not InRange(t, Math.Sqrt(qa)) Then Continue For
                Dim x As Double = X1 + t * dx, y As Double = Y1 + t * dy
                Dim off As Double = Geo.Norm(Math.Atan2(y - b.CY, x - b.CX) - b.SA)
                Dim slack As Double = Tol / b.R
                If off <= b.Sweep + slack OrElse off >= 2 * Math.PI - slack Then found.Add(New Double() {x, y})
            Next
            Return found
        End Function
    End Class

    Friend Module Geo
        Public ReadOnly Factory As New GeometryFactory()

        Public Function Norm(ByVal a As Double) As Double
            a = a Mod (2 * Math.PI)
            Return If(a < 0, a + 2 * Math.PI, a)
        End Function
    End Module

End Namespace
