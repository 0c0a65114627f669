' Stand-in for AutoCAD's COM interop (Autodesk.AutoCAD.Interop): the application, its documents,
' model space, layers, selection sets and user prompts that SlopeAnaly calls. It is not AutoCAD:
' no drawing window and no DWG. Save and SaveAs write the drawing in a plain text format of this
' stand-in's own (see the README), which Documents.Open reads back.
Imports System.IO
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Interop.Common
Imports NetTopologySuite.Geometries

Namespace Autodesk.AutoCAD.Interop

    Public Class AcadApplication
        Public Property Visible As Boolean
        Public Property WindowState As AcWindowState
        Public Property ActiveDocument As AcadDocument
        Public ReadOnly Property Documents As AcadDocuments
        Public Property HasQuit As Boolean

        Public Sub New()
            Documents = New AcadDocuments(Me)
            ActiveDocument = New AcadDocument(Me)
        End Sub

        Public ReadOnly Property Application() As AcadApplication
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' Does nothing here, while AutoCAD's Update redraws the application window.
        ''' </summary>
        Public Sub Update()
        End Sub

        ''' <summary>
        ''' Does nothing here, while AutoCAD zooms the active view to the drawing's extents;
        ''' ZoomWindow below is empty as well.
        ''' </summary>
        Public Sub ZoomExtents()
        End Sub

        Public Sub ZoomWindow(ByVal LowerLeft As Object, ByVal UpperRight As Object)
        End Sub

        ''' <summary>
        ''' Only sets HasQuit, while AutoCAD shuts the application down. The documents and entities
        ''' stay usable here.
        ''' </summary>
        Public Sub Quit()
            HasQuit = True
        End Sub
    End Class

    Public Class AcadDocuments
        Private ReadOnly app As AcadApplication

        Friend Sub New(ByVal owner As AcadApplication)
            app = owner
        End Sub

        Public Function Open(ByVal Name As String) As AcadDocument
            Dim d As New AcadDocument(app)
            d.Load(Name)
            app.ActiveDocument = d
            Return d
        End Function
    End Class

    Public Class AcadDocument
        Private ReadOnly app As AcadApplication
        Private ReadOnly order As New List(Of AcadEntity)
        Private ReadOnly byHandle As New Dictionary(Of String, AcadEntity)
        Private nextHandle As Long = &H100
        Private ReadOnly variables As New Dictionary(Of String, Object)
        Public ReadOnly Property ModelSpace As AcadModelSpace
        Public ReadOnly Property Layers As AcadLayers
        Public ReadOnly Property SelectionSets As AcadSelectionSets
        Public ReadOnly Property Utility As AcadUtility
        Public ReadOnly Property Preferences As New AcadPreferences
        Public Property ActiveViewport As New AcadViewport
        Public Property Limits As Object
        Public Property WindowState As AcWindowState
        Public Property FullName As String = ""
        Public Property ActiveLayer As AcadLayer
        Friend SortTable As AcadSortentsTable

        Friend Sub New(ByVal owner As AcadApplication)
            app = owner
            ModelSpace = New AcadModelSpace(Me)
            Layers = New AcadLayers(Me)
            ActiveLayer = Layers.Add("0")
            Utility = New AcadUtility(Me)
            SelectionSets = New AcadSelectionSets(Me)
        End Sub

        Public ReadOnly Property Application() As AcadApplication
            Get
                Return app
            End Get
        End Property

        ''' <summary>The drawing's folder, without a trailing separator.</summary>
        Public ReadOnly Property Path() As String
            Get
                Return FullName.Substring(0, Math.Max(0, FullName.LastIndexOfAny(New Char() {"\"c, "/"c})))
            End Get
        End Property

        Friend ReadOnly Property Entities() As List(Of AcadEntity)
            Get
                Return order
            End Get
        End Property

        Friend Sub Register(ByVal e As AcadEntity)
            e.Doc = Me
            e.Deleted = False
            e.SetHandle(nextHandle)
            nextHandle += 1
            If e.Layer Is Nothing Then e.Layer = ActiveLayer.Name
            order.Add(e)
            byHandle.Add(e.Handle, e)
        End Sub

        Friend Sub Forget(ByVal o As AcadObject)
            order.Remove(CType(o, AcadEntity))
            byHandle.Remove(o.Handle)
        End Sub

        ''' <summary>Throws for an unknown or deleted handle.</summary>
        Public Function HandleToObject(ByVal Handle As String) As Object
            Return byHandle(Handle)
        End Function

        Public Function ObjectIdToObject(ByVal ObjectID As Long) As Object
            Return order.First(Function(e) e.ObjectID = ObjectID)
        End Function

        ''' <summary>
        ''' Does nothing here, while AutoCAD regenerates the drawing display in the chosen
        ''' viewports.
        ''' </summary>
        Public Sub Regen(ByVal WhichViewports As AcRegenType)
        End Sub

        Public Sub SetVariable(ByVal Name As String, ByVal Value As Object)
            ' Any name and value are stored and have no effect on the drawing. AutoCAD applies the
            ' system variable and raises an error for an unknown name or a value it does not
            ' allow.
            variables(Name.ToUpperInvariant()) = Value
        End Sub

        Public Sub Save()
            If FullName = "" Then Throw New InvalidOperationException("The drawing has never been saved")
            SaveAs(FullName)
        End Sub

        ''' <summary>Writes layers, entities with their handles, widths and xdata, one line each.</summary>
        Public Sub SaveAs(ByVal FullFileName As String)
            Dim lines As New List(Of String) From {"SLOPEANALY-ACAD-STANDIN 1", "NEXT" & vbTab & nextHandle}
            For Each l As AcadLayer In Layers
                lines.Add(String.Join(vbTab, "LAYER", l.Name, CInt(l.Color), If(l.LayerOn, 1, 0)))
            Next
            lines.Add("ACTIVE" & vbTab & ActiveLayer.Name)
            For Each e As AcadEntity In order
                lines.Add(String.Join(vbTab, "ENTITY", e.Handle, e.Kind(), e.Layer, CInt(e.Color), CInt(e.Lineweight), e.DataText()))
                Dim x As String = e.XDataText()
                If x IsNot Nothing Then lines.Add("XDATA" & vbTab & e.Handle & vbTab & x)
            Next
            File.WriteAllLines(OsPath(FullFileName), lines)
            FullName = FullFileName
        End Sub

        Friend Sub Load(ByVal name As String)
            Dim lines As String() = File.ReadAllLines(OsPath(name))
            If lines.Length = 0 OrElse lines(0) <> "SLOPEANALY-ACAD-STANDIN 1" Then Throw New InvalidDataException("Not a drawing of this stand-in: " & name)
            For Each line As String In lines.Skip(1)
                Dim f As String() = line.Split(ControlChars.Tab)
                Select Case f(0)
                    Case "NEXT"
                        nextHandle = Long.Parse(f(1))
                    Case "LAYER"
                        Dim l As AcadLayer = Layers.Add(f(1))
                        l.Color = CType(Integer.Parse(f(2)), ACAD_COLOR)
                        l.LayerOn = f(3) = "1"
                    Case "ACTIVE"
                        ActiveLayer = Layers.Item(f(1))
                    Case "ENTITY"
                        Dim e As AcadEntity = Create(f(2))
                        e.Doc = Me
                        e.Layer = f(3)
                        e.Color = CType(Integer.Parse(f(4)), ACAD_COLOR)
                        e.Lineweight = CType(Integer.Parse(f(5)), ACAD_LWEIGHT)
                        e.ReadData(f.Skip(6).ToArray())
                        e.SetHandle(Convert.ToInt64(f(1), 16))
                        order.Add(e)
                        byHandle.Add(e.Handle, e)
                    Case "XDATA"
                        byHandle(f(1)).ReadXData(f.Skip(2).ToArray())
                End Select
            Next
            FullName = name
        End Sub

        Private Shared Function Create(ByVal kind As String) As AcadEntity
            Select Case kind
                Case "LWPOLYLINE" : Return New AcadLWPolyline()
                Case "LINE" : Return New AcadLine(Nothing, Nothing)
                Case "ARC" : Return New AcadArc(New Double(2) {}, 0, 0, 0)
                Case "TEXT" : Return New AcadText("", Nothing, 0)
                Case "POINT" : Return New AcadPoint(Nothing)
                Case Else : Return New AcadRegion(Nothing)
            End Select
        End Function

        Private Shared Function OsPath(ByVal name As String) As String
            Return name.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
        End Function

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Save()
        End Sub
    End Class

    Public Class AcadPreferences
        Public Property LineWeightDisplay As Boolean
    End Class

    Public Class AcadViewport
        Private grid As Double()

        Public Sub SetGridSpacing(ByVal XSpacing As Double, ByVal YSpacing As Double)
            ' The spacing is only stored, since nothing here shows a grid. In AutoCAD, the grid
            ' changes on screen once the viewport is made active.
            grid = New Double() {XSpacing, YSpacing}
        End Sub
    End Class

    Public Class AcadModelSpace
        Private ReadOnly doc As AcadDocument

        Friend Sub New(ByVal owner As AcadDocument)
            doc = owner
        End Sub

        Private Function Add(Of T As AcadEntity)(ByVal e As T) As T
            doc.Register(e)
            Return e
        End Function

        Public Function AddLightWeightPolyline(ByVal VerticesList As Object) As AcadLWPolyline
            Dim p As New AcadLWPolyline()
            p.Coordinates = VerticesList
            Return Add(p)
        End Function

        Public Function AddLine(ByVal StartPoint As Object, ByVal EndPoint As Object) As AcadLine
            Return Add(New AcadLine(AcadObject.Point3(StartPoint), AcadObject.Point3(EndPoint)))
        End Function

        Public Function AddArc(ByVal Center As Object, ByVal Radius As Double, ByVal StartAngle As Double, ByVal EndAngle As Double) As AcadArc
            Return Add(New AcadArc(AcadObject.Point3(Center), Radius, StartAngle, EndAngle))
        End Function

        Public Function AddText(ByVal TextString As String, ByVal InsertionPoint As Object, ByVal Height As Double) As AcadText
            Return Add(New AcadText(TextString, AcadObject.Point3(InsertionPoint), Height))
        End Function

        Public Function AddPoint(ByVal Point As Object) As AcadPoint
            Return Add(New AcadPoint(AcadObject.Point3(Point)))
        End Function

        ''' <summary>
        ''' One region for each closed loop the curves form: a closed polyline, or lines, arcs and
        ''' open polylines joined end to end in any direction.
        ''' </summary>
        Public Function AddRegion(ByVal ObjectList As Object) As Object
            Dim regions As New List(Of Object)
            Dim open As New List(Of List(Of Coordinate))
            For Each o As Object In CType(ObjectList, Array)
                If TypeOf o Is AcadLWPolyline AndAlso CType(o, AcadLWPolyline).Closed Then
                    Dim c As List(Of Coordinate) = CType(o, AcadLWPolyline).Points()
                    c.Add(c(0))
                    regions.Add(Add(New AcadRegion(Polygon(c))))
                ElseIf TypeOf o Is AcadLWPolyline Then
                    open.Add(CType(o, AcadLWPolyline).Points())
                ElseIf TypeOf o Is AcadArc Then
                    open.Add(CType(o, AcadArc).Points())
                ElseIf TypeOf o Is AcadLine Then
                    Dim l As AcadLine = CType(o, AcadLine)
                    Dim s As Double() = CType(l.StartPoint, Double()), e As Double() = CType(l.EndPoint, Double())
                    open.Add(New List(Of Coordinate) From {New Coordinate(s(0), s(1)), New Coordinate(e(0), e(1))})
                End If
            Next
            While open.Count > 0
                Dim loop_ As New List(Of Coordinate)(open(0))
                open.RemoveAt(0)
                Dim joined As Boolean = True
                While joined AndAlso Not Near(loop_(0), loop_(loop_.Count - 1))
                    joined = False
                    For i As Integer = 0 To open.Count - 1
                        Dim piece As List(Of Coordinate) = open(i)
                        If Near(piece(piece.Count - 1), loop_(loop_.Count - 1)) Then piece.Reverse()
                        If Near(piece(0), loop_(loop_.Count - 1)) Then
                            loop_.AddRange(piece.Skip(1))
                            open.RemoveAt(i)
                            joined = True
                            Exit For
                        End If
                    Next
                End While
                If loop_.Count > 3 AndAlso Near(loop_(0), loop_(loop_.Count - 1)) Then
                    loop_(loop_.Count - 1) = loop_(0)
                    regions.Add(Add(New AcadRegion(Polygon(loop_))))
                End If
            End While
            If regions.Count = 0 Then Throw New ArgumentException("Invalid input: the curves form no closed loop")
            Return regions.ToArray()
        End Function

        Private Shared Function Near(ByVal a As Coordinate, ByVal b As Coordinate) As Boolean
            Return a.Distance(b) < 0.000001
        End Function

        Private Shared Function Polygon(ByVal ring As List(Of Coordinate)) As Geometry
            Dim g As Geometry = Geo.Factory.CreatePolygon(ring.ToArray())
            Return If(g.IsValid, g, g.Buffer(0))
        End Function

        Public Function GetExtensionDictionary() As AcadDictionary
            Return New AcadDictionary(doc)
        End Function
    End Class

    ''' <summary>Holds the sort-entities table of model space, which keeps the draw order.</summary>
    Public Class AcadDictionary
        Private ReadOnly doc As AcadDocument

        Friend Sub New(ByVal owner As AcadDocument)
            doc = owner
        End Sub

        Public Function GetObject(ByVal Name As String) As Object
            ' Only the ACAD_SORTENTS entry is known here. AutoCAD returns any entry stored in the
            ' dictionary.
            If Name <> "ACAD_SORTENTS" OrElse doc.SortTable Is Nothing Then Throw New KeyNotFoundException(Name)
            Return doc.SortTable
        End Function

        Public Function AddObject(ByVal Name As String, ByVal ObjectName As String) As Object
            ' ObjectName is ignored: a sort-entities table is always made, and it replaces any
            ' earlier one. AutoCAD creates an object of the class that ObjectName names.
            doc.SortTable = New AcadSortentsTable(doc)
            Return doc.SortTable
        End Function
    End Class

    Public Class AcadSortentsTable
        Private ReadOnly doc As AcadDocument

        Friend Sub New(ByVal owner As AcadDocument)
            doc = owner
        End Sub

        ''' <summary>Moves the objects to the start of the draw order, so they are drawn first.</summary>
        Public Sub MoveToBottom(ByVal Objects As Object)
            Dim list As List(Of AcadEntity) = CType(Objects, Array).Cast(Of AcadEntity).ToList()
            doc.Entities.RemoveAll(Function(e) list.Contains(e))
            doc.Entities.InsertRange(0, list)
        End Sub
    End Class

    Public Class AcadLayer
        Private ReadOnly owner As AcadLayers
        Public ReadOnly Property Name As String
        Public Property LayerOn As Boolean = True
        Public Property Color As ACAD_COLOR = CType(7, ACAD_COLOR)

        Friend Sub New(ByVal layers As AcadLayers, ByVal layerName As String)
            owner = layers
            Name = layerName
        End Sub

        ''' <summary>Layer "0" and the active layer are refused.</summary>
        Public Sub Delete()
            ' Entities on the layer do not stop the deletion here. AutoCAD refuses to delete a
            ' layer that objects still refer to.
            owner.Remove(Me)
        End Sub
    End Class

    Public Class AcadLayers
        Implements IEnumerable
        Private ReadOnly doc As AcadDocument
        Private ReadOnly list As New List(Of AcadLayer)

        Friend Sub New(ByVal owner As AcadDocument)
            doc = owner
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return list.Count
            End Get
        End Property

        ''' <summary>An index or a name; an unknown one throws.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As AcadLayer
            Get
                If TypeOf Index Is String Then Return list.First(Function(l) String.Equals(l.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                Return list(CInt(Index))
            End Get
        End Property

        ''' <summary>Returns the existing layer for a known name.</summary>
        Public Function Add(ByVal Name As String) As AcadLayer
            Dim l As AcadLayer = list.FirstOrDefault(Function(x) String.Equals(x.Name, Name, StringComparison.OrdinalIgnoreCase))
            If l Is Nothing Then
                l = New AcadLayer(Me, Name)
                list.Add(l)
            End If
            Return l
        End Function

        Friend Sub Remove(ByVal l As AcadLayer)
            If l.Name = "0" OrElse l Is doc.ActiveLayer Then Throw New InvalidOperationException("Layer " & l.Name & " cannot be deleted")
            list.Remove(l)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class AcadSelectionSets
        Friend ReadOnly Doc As AcadDocument
        Private ReadOnly sets As New Dictionary(Of String, AcadSelectionSet)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal owner As AcadDocument)
            Doc = owner
        End Sub

        ''' <summary>Throws when the name exists.</summary>
        Public Function Add(ByVal Name As String) As AcadSelectionSet
            Dim s As New AcadSelectionSet(Me, Name)
            sets.Add(Name, s)
            Return s
        End Function

        ''' <summary>Throws when the name is missing.</summary>
        Public Function Item(ByVal Index As Object) As AcadSelectionSet
            Return sets(CStr(Index))
        End Function

        Friend Sub Remove(ByVal Name As String)
            sets.Remove(Name)
        End Sub
    End Class

    Public Class AcadSelectionSet
        Implements IEnumerable
        Private ReadOnly owner As AcadSelectionSets
        Private ReadOnly name As String
        Private ReadOnly members As New List(Of AcadEntity)

        Friend Sub New(ByVal sets As AcadSelectionSets, ByVal setName As String)
            owner = sets
            name = setName
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return members.Count
            End Get
        End Property

        Public Function Item(ByVal Index As Object) As AcadEntity
            Return members(CInt(Index))
        End Function

        ''' <summary>acSelectionSetAll with DXF filters: code 0 is the entity type, code 8 the layer.</summary>
        Public Sub [Select](ByVal Mode As AcSelect, Optional ByVal Point1 As Object = Nothing, Optional ByVal Point2 As Object = Nothing, Optional ByVal FilterType As Object = Nothing, Optional ByVal FilterData As Object = Nothing)
            ' Mode, Point1 and Point2 are ignored, so every mode selects as acSelectionSetAll over
            ' the whole drawing. AutoCAD's window and crossing modes select only inside the given
            ' corners.
            For Each e As AcadEntity In Drawing().Entities.ToArray()
                If Matches(e, FilterType, FilterData) AndAlso Not members.Contains(e) Then members.Add(e)
            Next
        End Sub

        ''' <summary>Mode 6, window polygon: the entities wholly inside the polygon.</summary>
        Public Sub SelectByPolygon(ByVal Mode As Integer, ByVal PointsList As Object, Optional ByVal FilterType As Object = Nothing, Optional ByVal FilterData As Object = Nothing)
            ' Mode is ignored, so a fence (2) or crossing polygon (7) also selects as a window
            ' polygon here.
            Dim v As Double() = CType(PointsList, Array).Cast(Of Object).Select(Function(d) CDbl(d)).ToArray()
            Dim ring As New List(Of Coordinate)
            For i As Integer = 0 To v.Length - 3 Step 3
                ring.Add(New Coordinate(v(i), v(i + 1)))
            Next
            ring.Add(ring(0))
            Dim window As Geometry = Geo.Factory.CreatePolygon(ring.ToArray())
            For Each e As AcadEntity In Drawing().Entities.ToArray()
                Dim s As Geometry = e.Shape()
                If s IsNot Nothing AndAlso Matches(e, FilterType, FilterData) AndAlso window.Covers(s) AndAlso Not members.Contains(e) Then members.Add(e)
            Next
        End Sub

        Private Function Drawing() As AcadDocument
            Return owner.Doc
        End Function

        Private Shared Function Matches(ByVal e As AcadEntity, ByVal types As Object, ByVal values As Object) As Boolean
            If types Is Nothing Then Return True
            Dim t As Array = CType(types, Array), v As Array = CType(values, Array)
            For i As Integer = 0 To t.Length - 1
                Dim wanted As String = CStr(v.GetValue(i))
                ' Only codes 0 and 8 are tested, and only by exact case-insensitive match. Other
                ' codes pass every entity. AutoCAD applies every DXF code and accepts wildcards
                ' and comma-separated lists such as "LINE,ARC".
                Select Case CInt(t.GetValue(i))
                    Case 0
                        If Not String.Equals(e.Kind(), wanted, StringComparison.OrdinalIgnoreCase) Then Return False
                    Case 8
                        If Not String.Equals(e.Layer, wanted, StringComparison.OrdinalIgnoreCase) Then Return False
                End Select
            Next
            Return True
        End Function

        Public Sub AddItems(ByVal Items As Object)
            For Each e As AcadEntity In CType(Items, Array)
                If Not members.Contains(e) Then members.Add(e)
            Next
        End Sub

        ''' <summary>Deletes the members from the drawing and empties the set.</summary>
        Public Sub [Erase]()
            For Each e As AcadEntity In members
                If Not e.Deleted Then e.Delete()
            Next
            members.Clear()
        End Sub

        Public Sub Clear()
            members.Clear()
        End Sub

        Public Sub Delete()
            owner.Remove(name)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return members.ToArray().GetEnumerator()
        End Function
    End Class

    ''' <summary>Asks the user in a small dialog, as AutoCAD asks on its command line.</summary>
    Public Class AcadUtility
        Private ReadOnly doc As AcadDocument

        Friend Sub New(ByVal owner As AcadDocument)
            doc = owner
        End Sub

        ''' <summary>A point typed as "x,y", asked again until it is one; Cancel throws, as Esc does in AutoCAD.</summary>
        Public Function GetPoint(Optional ByVal Point As Object = Nothing, Optional ByVal Prompt As String = "") As Object
            Using f As New Form(), box As New TextBox(), ok As New Button(), cancel As New Button(), label As New Label()
                f.Name = "PointPrompt"
                f.Text = "AutoCAD stand-in"
                f.ClientSize = New Drawing.Size(320, 90)
                label.SetBounds(8, 8, 300, 20)
                label.Text = Prompt
                box.SetBounds(8, 32, 300, 20)
                box.Name = "PointText"
                ok.SetBounds(150, 60, 75, 24)
                ok.Text = "OK"
                ok.DialogResult = DialogResult.OK
                cancel.SetBounds(232, 60, 75, 24)
                cancel.Text = "Cancel"
                cancel.DialogResult = DialogResult.Cancel
                f.Controls.AddRange(New Control() {label, box, ok, cancel})
                f.AcceptButton = ok
                f.CancelButton = cancel
                Dim v As Double() = Nothing
                ' The base point is ignored and z is always 0. AutoCAD draws a rubber-band line
                ' from a given base point and also accepts a typed "x,y,z".
                Do
                    If f.ShowDialog() <> DialogResult.OK Then Throw New OperationCanceledException("User input is cancelled")
                    Dim parts As String() = box.Text.Split(","c)
                    Dim x, y As Double
                    If parts.Length = 2 AndAlso Double.TryParse(parts(0), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, x) AndAlso
                       Double.TryParse(parts(1), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, y) Then v = New Double() {x, y, 0}
                    label.Text = "Invalid point. " & Prompt
                Loop While v Is Nothing
                Return v
            End Using
        End Function

        ''' <summary>Picks the entity nearest to the point the user gives, of those a user can pick: on a layer that is on, with a shape that is not empty. Erased ones have left the drawing.</summary>
        Public Sub GetEntity(ByRef Object_ As Object, ByRef PickedPoint As Object, Optional ByVal Prompt As String = "")
            Dim p As Double() = CType(GetPoint(, Prompt), Double())
            Dim at As Point = Geo.Factory.CreatePoint(New Coordinate(p(0), p(1)))
            ' The nearest entity is picked however far it lies, and First throws
            ' InvalidOperationException when none can be picked. AutoCAD finds only an entity
            ' under the pick box and raises an error when the pick misses.
            Object_ = (From e In doc.Entities Where doc.Layers.Item(e.Layer).LayerOn
                       Let s = e.Shape() Where s IsNot Nothing AndAlso Not s.IsEmpty
                       Order By s.Distance(at) Select e).First()
            PickedPoint = p
        End Sub
    End Class

End Namespace
