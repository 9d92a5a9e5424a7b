' A plain stand-in for the TatukGIS kit (TatukGIS.NDK and TatukGIS.RTL), written for this project.
' Only the members the program calls. Layers keep shapes and attribute fields in memory; map units
' are taken as metres, measures are planar. Params sizes (line widths, marker and label sizes) are
' twips (15 per pixel) whatever their sign. TGIS_Utils.SetLicense accepts no key: the map stays
' unlicensed (a small caption) and nothing is blocked.
Imports System.Drawing
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports TatukGIS.NDK.WinForms
Imports TatukGIS.RTL

Namespace TatukGIS.RTL
Public Class TObjectList(Of T)
  Inherits List(Of T)
End Class

Public Class TStrings
  Inherits List(Of String)
End Class
End Namespace

Namespace TatukGIS.NDK

Public Class EGIS_Exception
  Inherits Exception
  Public Sub New(message As String)
    MyBase.New(message)
  End Sub
End Class

Public Enum TGIS_BrushStyle : Solid : Clear : Cross : End Enum
Public Enum TGIS_PenStyle : Solid : Dash : Dot : Clear : End Enum
Public Enum TGIS_ShapeType : Point : Arc : Polygon : End Enum
Public Enum TGIS_FieldType : [String] : Number : End Enum
Public Enum TGIS_LabelAlignment : Center : Follow : End Enum
Public Enum TGIS_LabelPosition : UpCenter : MiddleCenter : MiddleRight : DownLeft : End Enum
Public Enum TGIS_Lock : Extent : End Enum
Public Enum TGIS_PixelFormat : RGB : End Enum
Public Enum TGIS_PixelSubFormat : None : Bmp : Jpeg : Png : End Enum
Public Enum TGIS_CompressionType : None : Jpeg : Png : End Enum
' Numbers as the designers cast them (5 = Zoom; editor 3 = Reversed: new vertices go first).
Public Enum TGIS_ViewerMode : [Select] = 0 : Drag = 1 : UserDefined = 2 : Edit = 3 : Zoom = 5 : End Enum
Public Enum TGIS_EditorMode : Reversed = 3 : End Enum
' Listed by name in a combo box and cast back from its index: values run 0, 1, 2...
Public Enum TGIS_ControlNorthArrowStyle : Arrow1 : Arrow2 : Arrow3 : Needle1 : Needle2 : Rose1 : Rose2 : End Enum

Public Structure TGIS_Color
  Friend ARGB As Integer
  Friend Sub New(argb As Integer)
    Me.ARGB = argb
  End Sub
  Friend Function ToColor() As Color
    Return Color.FromArgb(ARGB)
  End Function
  Public Shared ReadOnly Property Red As New TGIS_Color(&HFFFF0000)
  Public Shared ReadOnly Property Yellow As New TGIS_Color(&HFFFFFF00)
  Public Shared ReadOnly Property Gray As New TGIS_Color(&HFF808080)
  Public Shared ReadOnly Property White As New TGIS_Color(&HFFFFFFFF)
  Public Shared ReadOnly Property Blue As New TGIS_Color(&HFF0000FF)
  Public Shared ReadOnly Property Green As New TGIS_Color(&HFF008000)
  Public Shared ReadOnly Property Olive As New TGIS_Color(&HFF808000)
  Public Shared ReadOnly Property Aqua As New TGIS_Color(&HFF00FFFF)
  Public Shared ReadOnly Property Fuchsia As New TGIS_Color(&HFFFF00FF)
  Public Shared ReadOnly Property Purple As New TGIS_Color(&HFF800080)
  Public Shared ReadOnly Property Teal As New TGIS_Color(&HFF008080)
  Public Shared ReadOnly Property Lime As New TGIS_Color(&HFF00FF00)
End Structure

Public Structure TGIS_Point
  Public X, Y As Double
  Public Sub New(x As Double, y As Double)
    Me.X = x : Me.Y = y
  End Sub
End Structure

' XMax < XMin: empty.
Public Structure TGIS_Extent
  Public XMin, YMin, XMax, YMax As Double
  Friend Sub New(x1 As Double, y1 As Double, x2 As Double, y2 As Double)
    XMin = x1 : YMin = y1 : XMax = x2 : YMax = y2
  End Sub
  Friend Shared ReadOnly Property Empty As New TGIS_Extent(1, 1, -1, -1)
  Friend Function IsEmpty() As Boolean
    Return XMax < XMin OrElse YMax < YMin
  End Function
  Friend Function Union(o As TGIS_Extent) As TGIS_Extent
    If o.IsEmpty Then Return Me
    If IsEmpty() Then Return o
    Return New TGIS_Extent(Math.Min(XMin, o.XMin), Math.Min(YMin, o.YMin), Math.Max(XMax, o.XMax), Math.Max(YMax, o.YMax))
  End Function
  Friend Function Union(p As TGIS_Point) As TGIS_Extent
    Return Union(New TGIS_Extent(p.X, p.Y, p.X, p.Y))
  End Function
  Friend Function Intersects(o As TGIS_Extent) As Boolean
    Return Not (IsEmpty() OrElse o.IsEmpty OrElse o.XMin > XMax OrElse o.XMax < XMin OrElse o.YMin > YMax OrElse o.YMax < YMin)
  End Function
End Structure

Public Class TGIS_RendererEventArgs
  Inherits EventArgs
  Friend Sub New()
  End Sub
End Class

Public Class TGIS_Font
  Public Name As String = "Arial", Size As Integer = 8
End Class

Public Class TGIS_ParamsFeature
  Public SmartSize As Integer, Color As TGIS_Color = TGIS_Color.Gray
  Friend Overridable Function Clone() As TGIS_ParamsFeature
    Return DirectCast(MemberwiseClone(), TGIS_ParamsFeature)
  End Function
End Class

' Lines: Color, Width, Style. Polygons: filled with Color in Pattern, outlined in OutlineColor/OutlineStyle.
Public Class TGIS_ParamsLine
  Inherits TGIS_ParamsFeature
  Public Width As Integer = 15, Style As TGIS_PenStyle, OutlineColor As TGIS_Color = TGIS_Color.Gray
  Public Pattern As TGIS_BrushStyle = TGIS_BrushStyle.Clear, OutlinePattern As TGIS_BrushStyle, OutlineStyle As TGIS_PenStyle
End Class

' Symbol: what TGIS_Utils.SymbolList.Prepare gave; SymbolRotate in radians.
Public Class TGIS_ParamsMarker
  Inherits TGIS_ParamsFeature
  Public ShowLegend As Boolean = True, Symbol As Object, Size As Integer = 150, OutlineWidth As Integer = 15
  Public OutlineColor As New TGIS_Color(&HFF404040), SymbolRotate As Double
End Class

' Text: Value, else the field named Field. FontSize (twips) wins over Font.Size (points). The box
' (Color, OutlineColor) is drawn unless OutlineStyle is Clear. Rotate in radians.
Public Class TGIS_ParamsLabel
  Inherits TGIS_ParamsFeature
  Public Field As String = "", Value As String = "", Font As New TGIS_Font, FontColor As New TGIS_Color(&HFF000000)
  Public Alignment As TGIS_LabelAlignment, Position As TGIS_LabelPosition = TGIS_LabelPosition.MiddleRight
  Public OutlineStyle As TGIS_PenStyle = TGIS_PenStyle.Clear, OutlineColor As New TGIS_Color(&HFF000000)
  Public Allocator As Boolean = True, ShowLegend As Boolean = True, Width, FontSize As Integer, Rotate As Double
  Friend Overrides Function Clone() As TGIS_ParamsFeature
    Dim c = DirectCast(MyBase.Clone(), TGIS_ParamsLabel)
    c.Font = New TGIS_Font With {.Name = Font.Name, .Size = Font.Size}
    Return c
  End Function
End Class

' Query ("field op value") limits the shapes painted. MinScale/MaxScale bound the scale (a ratio,
' 0.001 = 1:1000), MinZoom/MaxZoom the zoom (pixels per map unit); 0 = no bound.
Public Class TGIS_ParamsSectionVector
  Public Line As New TGIS_ParamsLine, Labels As New TGIS_ParamsLabel, Marker As New TGIS_ParamsMarker
  Public Visible As Boolean = True, Query As String = "", Legend As String = ""
  Public MinScale, MaxScale, MinZoom, MaxZoom As Double

  Friend Function Clone() As TGIS_ParamsSectionVector
    Dim c = DirectCast(MemberwiseClone(), TGIS_ParamsSectionVector)
    c.Line = DirectCast(Line.Clone(), TGIS_ParamsLine)
    c.Labels = DirectCast(Labels.Clone(), TGIS_ParamsLabel)
    c.Marker = DirectCast(Marker.Clone(), TGIS_ParamsMarker)
    Return c
  End Function

  Friend Function Shown(zoom As Double) As Boolean
    If Not Visible Then Return False
    If zoom < 0 Then Return True
    Dim sc = zoom * 0.0254 / 96
    Return Not ((MinScale > 0 AndAlso sc < MinScale) OrElse (MaxScale > 0 AndAlso sc > MaxScale) OrElse
          (MinZoom > 0 AndAlso zoom < MinZoom) OrElse (MaxZoom > 0 AndAlso zoom > MaxZoom))
  End Function
End Class

' Add appends a copy of the current section, which becomes the layer's Params.
Public Class TGIS_ParamsList
  Friend ReadOnly Sections As New List(Of TGIS_ParamsSectionVector) From {New TGIS_ParamsSectionVector()}
  Public Sub Add()
    Sections.Add(Sections.Last().Clone())
  End Sub
End Class

Friend Class GisField
  Friend Name As String, Type As TGIS_FieldType, Width, Decimals As Integer
End Class

' Planar geometry, and the query "field op value" (op = <> > < >= <=).
Friend Module Geo
  Private ReadOnly QueryRx As New Regex("^\s*(\w+)\s*(<>|>=|<=|=|>|<)\s*'?(.*?)'?\s*$")
  Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

  Friend Function Matches(s As TGIS_Shape, query As String) As Boolean
    If String.IsNullOrWhiteSpace(query) Then Return True
    Dim m = QueryRx.Match(query)
    If Not m.Success Then Return False
    Dim v = Convert.ToString(s.GetField(m.Groups(1).Value), Inv), lit = m.Groups(3).Value, a, b As Double, c As Integer
    If Double.TryParse(v, NumberStyles.Float, Inv, a) AndAlso Double.TryParse(lit, NumberStyles.Float, Inv, b) Then
      c = a.CompareTo(b)
    Else
      c = String.Compare(v, lit, StringComparison.OrdinalIgnoreCase)
    End If
    Select Case m.Groups(2).Value
      Case "=" : Return c = 0
      Case "<>" : Return c <> 0
      Case ">" : Return c > 0
      Case "<" : Return c < 0
      Case ">=" : Return c >= 0
      Case Else : Return c <= 0
    End Select
  End Function

  Friend Function Dist(a As TGIS_Point, b As TGIS_Point) As Double
    Return Math.Sqrt((a.X - b.X) ^ 2 + (a.Y - b.Y) ^ 2)
  End Function

  Friend Function SegDist(p As TGIS_Point, a As TGIS_Point, b As TGIS_Point) As Double
    Dim dx = b.X - a.X, dy = b.Y - a.Y, l2 = dx * dx + dy * dy
    If l2 = 0 Then Return Dist(p, a)
    Dim t = Math.Max(0, Math.Min(1, ((p.X - a.X) * dx + (p.Y - a.Y) * dy) / l2))
    Return Dist(p, New TGIS_Point(a.X + t * dx, a.Y + t * dy))
  End Function

  Friend Function PartLength(r As List(Of TGIS_Point), closed As Boolean) As Double
    Dim l = 0.0
    For i = 1 To r.Count - 1
      l += Dist(r(i - 1), r(i))
    Next
    Return l + If(closed AndAlso r.Count > 2, Dist(r.Last(), r(0)), 0)
  End Function

  Friend Function RingArea(r As List(Of TGIS_Point)) As Double
    Dim a = 0.0
    For i = 0 To r.Count - 1
      Dim j = (i + 1) Mod r.Count
      a += r(i).X * r(j).Y - r(j).X * r(i).Y
    Next
    Return Math.Abs(a) / 2
  End Function

  Friend Function Inside(p As TGIS_Point, r As List(Of TGIS_Point)) As Boolean
    Dim c = False, j = r.Count - 1
    For i = 0 To r.Count - 1
      If (r(i).Y > p.Y) <> (r(j).Y > p.Y) AndAlso p.X < (r(j).X - r(i).X) * (p.Y - r(i).Y) / (r(j).Y - r(i).Y) + r(i).X Then c = Not c
      j = i
    Next
    Return c
  End Function
End Module

Public Class TGIS_Layer
  Public Name As String = "", Path As String
  Public Function Caption() As String
    Return Name
  End Function
End Class

Public Class TGIS_Shape
  Friend ReadOnly Owner As TGIS_LayerVector, ShapeType As TGIS_ShapeType
  Friend ReadOnly Parts As New List(Of List(Of TGIS_Point))
  Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
  Friend OwnParams As TGIS_ParamsSectionVector
  Private _extent As TGIS_Extent?, _selected As Boolean, _lock As Integer

  Friend Sub New(layer As TGIS_LayerVector, type As TGIS_ShapeType, uid As Long)
    Owner = layer : ShapeType = type : Me.Uid = uid
  End Sub

  Public ReadOnly Property Uid As Long

  Public Function Layer() As TGIS_Layer
    Return Owner
  End Function

  ' The shape's own style, first a copy of its layer's.
  Public ReadOnly Property Params As TGIS_ParamsSectionVector
    Get
      If OwnParams Is Nothing Then OwnParams = Owner.Params.Clone()
      Return OwnParams
    End Get
  End Property

  Public Property IsSelected As Boolean
    Get
      Return _selected
    End Get
    Set(value As Boolean)
      _selected = value
      Owner.Redraw()
    End Set
  End Property

  Public Function MakeEditable() As TGIS_Shape
    Return Me
  End Function

  Public Sub Lock(level As TGIS_Lock)
    _lock += 1
  End Sub

  Public Sub Unlock()
    If _lock > 0 Then _lock -= 1
    Changed()
  End Sub

  Friend Sub Changed()
    _extent = Nothing
    If _lock = 0 Then Owner.ShapeChanged(Me)
  End Sub

  Public Sub Invalidate()
    Owner.Redraw()
  End Sub

  Public Sub Flash()
    If Owner.Viewer IsNot Nothing Then Owner.Viewer.FlashShape(Me)
  End Sub

  Public Sub AddPart()
    Parts.Add(New List(Of TGIS_Point))
  End Sub

  Public Sub AddPoint(pt As TGIS_Point)
    If Parts.Count = 0 Then AddPart()
    Parts.Last().Add(pt)
    Changed()
  End Sub

  Public Sub SetField(name As String, value As Object)
    Dim f = Owner.FindField(name)
    If f IsNot Nothing AndAlso value IsNot Nothing AndAlso Not IsDBNull(value) Then
      If f.Type = TGIS_FieldType.Number Then
        Dim d As Double
        If Not Double.TryParse(Convert.ToString(value), d) Then Throw New EGIS_Exception("Field " & name & " takes a number")
        value = d
      Else
        value = Convert.ToString(value)
        If f.Width > 0 AndAlso value.Length > f.Width Then value = value.Substring(0, f.Width)
      End If
    End If
    Values(name) = value
    If _lock = 0 Then Owner.Redraw()
  End Sub

  ' GIS_UID and GIS_SELECTED are the internal fields; an unset field gives 0 or "".
  Public Function GetField(name As String) As Object
    If String.Equals(name, "GIS_UID", StringComparison.OrdinalIgnoreCase) Then Return Uid
    If String.Equals(name, "GIS_SELECTED", StringComparison.OrdinalIgnoreCase) Then Return _selected
    Dim v As Object = Nothing, f = Owner.FindField(name)
    If Values.TryGetValue(name, v) OrElse f Is Nothing Then Return v
    Return If(f.Type = TGIS_FieldType.Number, CObj(0.0), "")
  End Function

  Public ReadOnly Property Extent As TGIS_Extent
    Get
      If Not _extent.HasValue Then _extent = Parts.SelectMany(Function(p) p).Aggregate(TGIS_Extent.Empty, Function(e, p) e.Union(p))
      Return _extent.Value
    End Get
  End Property

  ' Length of the lines, or the perimeter of a polygon (map units).
  Public Function Length() As Double
    Return Parts.Sum(Function(p) Geo.PartLength(p, ShapeType = TGIS_ShapeType.Polygon))
  End Function

  ''' <summary>
  ''' This is the same planar figure as Length. The library's LengthCS measures in the layer's
  ''' coordinate system.
  ''' </summary>
  Public Function LengthCS() As Double
    Return Length()
  End Function

  Public Function AreaCS() As Double
    Return If(ShapeType = TGIS_ShapeType.Polygon, Parts.Where(Function(p) p.Count > 2).Sum(Function(p) Geo.RingArea(p)), 0)
  End Function

  Friend Function Distance(pt As TGIS_Point) As Double
    Dim d = Double.MaxValue, poly = ShapeType = TGIS_ShapeType.Polygon
    For Each r In Parts
      If poly AndAlso r.Count > 2 Then
        If Geo.Inside(pt, r) Then Return 0
        d = Math.Min(d, Geo.SegDist(pt, r.Last(), r(0)))
      End If
      For i = 0 To r.Count - 1
        d = Math.Min(d, If(ShapeType = TGIS_ShapeType.Point OrElse r.Count = 1, Geo.Dist(pt, r(i)), If(i > 0, Geo.SegDist(pt, r(i - 1), r(i)), d)))
      Next
    Next
    Return d
  End Function

  ' The middle of a line (and its direction, radians), of a polygon's extent, or the first point.
  Friend Function MidPoint(ByRef angle As Double) As TGIS_Point
    angle = 0
    If Parts.Count = 0 OrElse Parts(0).Count = 0 Then Return New TGIS_Point()
    Dim r = Parts(0), e = Extent
    If ShapeType = TGIS_ShapeType.Polygon Then Return New TGIS_Point((e.XMin + e.XMax) / 2, (e.YMin + e.YMax) / 2)
    If ShapeType = TGIS_ShapeType.Point OrElse r.Count = 1 Then Return r(0)
    Dim half = Geo.PartLength(r, False) / 2
    For i = 1 To r.Count - 1
      Dim a = r(i - 1), b = r(i), l = Geo.Dist(a, b)
      If l >= half OrElse i = r.Count - 1 Then
        Dim t = If(l = 0, 0, Math.Min(1, half / l))
        angle = Math.Atan2(b.Y - a.Y, b.X - a.X)
        Return New TGIS_Point(a.X + t * (b.X - a.X), a.Y + t * (b.Y - a.Y))
      End If
      half -= l
    Next
    Return r(0)
  End Function
End Class

' The shapes of a layer and the layers of a viewer, as their Items lists.
Public Class TGIS_List(Of T)
  Private ReadOnly _list As IReadOnlyList(Of T)
  Friend Sub New(list As IReadOnlyList(Of T))
    _list = list
  End Sub
  Default Public ReadOnly Property Items(index As Integer) As T
    Get
      Return _list(index)
    End Get
  End Property
  Public ReadOnly Property Count As Integer
    Get
      Return _list.Count
    End Get
  End Property
End Class

Public Class TGIS_LayerVector
  Inherits TGIS_Layer
  Friend Viewer As TGIS_ViewerWnd
  Friend ReadOnly Fields As New List(Of GisField), Shapes As New List(Of TGIS_Shape)
  Private _nextUid As Long = 1, _lock As Integer, _extent As TGIS_Extent?, _found As List(Of TGIS_Shape), _foundAt As Integer
  Public ReadOnly ParamsList As New TGIS_ParamsList
  Public UseConfig As Boolean, CS As New TGIS_CSCoordinateSystem(0)

  Public ReadOnly Property Params As TGIS_ParamsSectionVector
    Get
      Return ParamsList.Sections.Last()
    End Get
  End Property

  Public ReadOnly Property Items As TGIS_List(Of TGIS_Shape)
    Get
      Return New TGIS_List(Of TGIS_Shape)(Shapes)
    End Get
  End Property

  Public Sub SetCSByEPSG(code As Integer)
    CS = New TGIS_CSCoordinateSystem(code)
  End Sub

  ' In memory: nothing to read.
  Public Sub Open()
  End Sub

  Public Sub AddField(name As String, type As TGIS_FieldType, width As Integer, decimals As Integer)
    If String.IsNullOrWhiteSpace(name) Then Throw New EGIS_Exception("Field name is empty")
    If FindField(name) Is Nothing Then Fields.Add(New GisField With {.Name = name, .Type = type, .Width = width, .Decimals = decimals})
  End Sub

  Friend Function FindField(name As String) As GisField
    Return Fields.FirstOrDefault(Function(f) String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase))
  End Function

  Public Function CreateShape(type As TGIS_ShapeType) As TGIS_Shape
    Dim s As New TGIS_Shape(Me, type, _nextUid)
    _nextUid += 1
    Shapes.Add(s)
    Return s
  End Function

  ' Adds a copy of a shape, from any layer, with a new uid.
  Public Sub AddShape(shape As TGIS_Shape)
    If shape Is Nothing Then Return
    Dim s = CreateShape(shape.ShapeType)
    s.Parts.AddRange(shape.Parts.Select(Function(r) New List(Of TGIS_Point)(r)))
    For Each kv In shape.Values
      s.Values(kv.Key) = kv.Value
    Next
    If shape.OwnParams IsNot Nothing Then s.OwnParams = shape.OwnParams.Clone()
    s.Changed()
  End Sub

  Public Function GetShape(uid As Object) As TGIS_Shape
    If uid Is Nothing OrElse IsDBNull(uid) Then Return Nothing
    Return Shapes.FirstOrDefault(Function(s) s.Uid = Convert.ToInt64(uid))
  End Function

  Friend Sub RemoveShape(s As TGIS_Shape)
    Shapes.Remove(s)
    ResetExtent()
  End Sub

  Friend Sub ResetExtent()
    _extent = Nothing
    Redraw()
  End Sub

  Public Property Extent As TGIS_Extent
    Get
      If Not _extent.HasValue Then _extent = Shapes.Aggregate(TGIS_Extent.Empty, Function(e, s) e.Union(s.Extent))
      Return _extent.Value
    End Get
    Set(value As TGIS_Extent)
      _extent = value
    End Set
  End Property

  Friend Sub ShapeChanged(s As TGIS_Shape)
    If _extent.HasValue Then _extent = _extent.Value.Union(s.Extent)
    Redraw()
  End Sub

  Friend Sub Redraw()
    If _lock = 0 AndAlso Viewer IsNot Nothing Then Viewer.Redraw()
  End Sub

  Public Sub Lock()
    _lock += 1
  End Sub

  Public Sub Unlock()
    If _lock > 0 Then _lock -= 1
    Redraw()
  End Sub

  Public Sub DeselectAll()
    For Each s In Shapes
      s.IsSelected = False
    Next
  End Sub

  ' Drops the unsaved shapes: in memory that is all of them.
  Public Sub RevertAll()
    Shapes.Clear()
    ResetExtent()
  End Sub

  ' The styles a shape is painted with at this zoom (zoom < 0: any); none while hidden.
  Friend Iterator Function StylesFor(s As TGIS_Shape, zoom As Double) As IEnumerable(Of TGIS_ParamsSectionVector)
    If Not Params.Visible Then Return
    If s.OwnParams IsNot Nothing Then
      If s.OwnParams.Shown(zoom) Then Yield s.OwnParams
      Return
    End If
    For Each p In ParamsList.Sections
      If p.Shown(zoom) AndAlso Geo.Matches(s, p.Query) Then Yield p
    Next
  End Function

  Friend Function Nearest(pt As TGIS_Point, prec As Double, visibleOnly As Boolean, ByRef best As Double) As TGIS_Shape
    Dim hit As TGIS_Shape = Nothing, zoom = If(Viewer Is Nothing, -1, Viewer.Zoom)
    For Each s In Shapes
      Dim e = s.Extent
      If e.IsEmpty OrElse pt.X < e.XMin - prec OrElse pt.X > e.XMax + prec OrElse pt.Y < e.YMin - prec OrElse pt.Y > e.YMax + prec Then Continue For
      If visibleOnly AndAlso Not StylesFor(s, zoom).Any() Then Continue For
      Dim d = s.Distance(pt)
      If d <= prec AndAlso d <= best Then best = d : hit = s
    Next
    Return hit
  End Function

  ' The shape nearest to pt within prec map units.
  Public Function Locate(pt As TGIS_Point, prec As Double, visibleOnly As Boolean) As TGIS_Shape
    Return Nearest(pt, prec, visibleOnly, Double.MaxValue)
  End Function

  Public Function FindFirst(extent As TGIS_Extent, query As String) As TGIS_Shape
    _found = Shapes.Where(Function(s) s.Extent.Intersects(extent) AndAlso Geo.Matches(s, query)).ToList()
    _foundAt = 0
    Return FindNext()
  End Function

  Public Function FindNext() As TGIS_Shape
    If _found Is Nothing OrElse _foundAt >= _found.Count Then Return Nothing
    _foundAt += 1
    Return _found(_foundAt - 1)
  End Function
End Class

' Writes its shapes to a KML file at Path, coordinates as stored (no reprojection).
Public Class TGIS_LayerKML
  Inherits TGIS_LayerVector
  Private _unsaved As Boolean

  Public Sub ExportLayer(source As TGIS_LayerVector, extent As TGIS_Extent, type As TGIS_ShapeType, scope As String, truncated As Boolean)
    For Each f In source.Fields
      AddField(f.Name, f.Type, f.Width, f.Decimals)
    Next
    For Each s In source.Shapes.Where(Function(x) x.ShapeType = type AndAlso x.Extent.Intersects(extent) AndAlso Geo.Matches(x, scope)).ToList()
      AddShape(s)
    Next
    _unsaved = True
  End Sub

  Public Sub SaveAll()
    Dim inv = CultureInfo.InvariantCulture, esc = Function(t As String) Security.SecurityElement.Escape(If(t, ""))
    Dim sb As New System.Text.StringBuilder("<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf & "<kml xmlns=""http://www.opengis.net/kml/2.2""><Document><name>" & esc(Name) & "</name>" & vbLf)
    For Each s In Shapes
      sb.Append("<Placemark><name>" & s.Uid & "</name><ExtendedData>")
      For Each f In Fields
        sb.Append("<Data name=""" & esc(f.Name) & """><value>" & esc(Convert.ToString(s.GetField(f.Name), inv)) & "</value></Data>")
      Next
      sb.Append("</ExtendedData><MultiGeometry>")
      For Each r In s.Parts
        Dim c = String.Join(" ", r.Concat(If(s.ShapeType = TGIS_ShapeType.Polygon, r.Take(1), r.Take(0))).Select(Function(p) p.X.ToString("R", inv) & "," & p.Y.ToString("R", inv)))
        Select Case s.ShapeType
          Case TGIS_ShapeType.Point : sb.Append(String.Concat(c.Split(" "c).Select(Function(x) "<Point><coordinates>" & x & "</coordinates></Point>")))
          Case TGIS_ShapeType.Arc : sb.Append("<LineString><coordinates>" & c & "</coordinates></LineString>")
          Case Else : sb.Append("<Polygon><outerBoundaryIs><LinearRing><coordinates>" & c & "</coordinates></LinearRing></outerBoundaryIs></Polygon>")
        End Select
      Next
      sb.Append("</MultiGeometry></Placemark>" & vbLf)
    Next
    IO.File.WriteAllText(Path, sb.Append("</Document></kml>" & vbLf).ToString())
    _unsaved = False
  End Sub

  Public Sub FinalizeDirectWrite()
    If _unsaved Then SaveAll()
  End Sub
End Class

Public Class TGIS_LayerPixelSubFormat
  Friend ReadOnly SubFormat As TGIS_PixelSubFormat
  ''' <summary>
  ''' Only the sub-format is kept. Pixel format, grayscale, compression and quality are ignored, so
  ''' for example a JPEG is written at GDI+'s default quality whatever quality is passed, unlike the
  ''' library, where these settings shape the written file.
  ''' </summary>
  Public Sub New(format As TGIS_PixelFormat, grayscale As Boolean, subFormat As TGIS_PixelSubFormat, compression As TGIS_CompressionType, quality As Integer)
    Me.SubFormat = subFormat
  End Sub
End Class

' An image layer: Build makes the bitmap, SaveData writes it to Path (format from the sub-format or the name).
Public Class TGIS_LayerPixel
  Inherits TGIS_Layer
  Friend Bitmap As Bitmap, Format As TGIS_PixelSubFormat

  Public Sub Build(path As Object, grid As Boolean, cs As TGIS_CSCoordinateSystem, extent As TGIS_Extent, width As Integer, height As Integer, format As TGIS_LayerPixelSubFormat)
    Me.Path = CStr(path)
    Me.Format = If(format Is Nothing, TGIS_PixelSubFormat.None, format.SubFormat)
    ' Only path, size and sub-format are used. Grid, cs and extent are dropped, so the saved image
    ' carries no georeference, whereas the library's Build gives the layer that extent and
    ' coordinate system.
    Bitmap = New Bitmap(Math.Max(1, width), Math.Max(1, height), Imaging.PixelFormat.Format24bppRgb)
  End Sub

  Public Sub SaveData()
    If Bitmap Is Nothing Then Throw New EGIS_Exception("Layer not built")
    Dim ext = IO.Path.GetExtension(Path).ToLowerInvariant(), f = Imaging.ImageFormat.Bmp
    If Format = TGIS_PixelSubFormat.Jpeg OrElse (Format = TGIS_PixelSubFormat.None AndAlso (ext = ".jpg" OrElse ext = ".jpeg")) Then f = Imaging.ImageFormat.Jpeg
    If Format = TGIS_PixelSubFormat.Png OrElse (Format = TGIS_PixelSubFormat.None AndAlso ext = ".png") Then f = Imaging.ImageFormat.Png
    If Format = TGIS_PixelSubFormat.None AndAlso ext.StartsWith(".tif") Then f = Imaging.ImageFormat.Tiff
    Bitmap.Save(Path, f)
  End Sub
End Class

' Paints the viewer's layers over an extent into a built pixel layer.
Public Class TGIS_PixelExportManager
  Private ReadOnly _layer As TGIS_LayerPixel
  Public Sub New(layer As TGIS_LayerPixel)
    _layer = layer
  End Sub
  Public Sub ExportFrom(viewer As TGIS_ViewerWnd, bmp As TGIS_ViewerBmp, extent As TGIS_Extent, dpi As Integer)
    Dim b = _layer.Bitmap
    If b Is Nothing Then Throw New EGIS_Exception("Layer not built")
    Dim v As New GisView With {.W = b.Width, .H = b.Height}
    v.Fit(extent)
    Using g = Graphics.FromImage(b)
      g.Clear(viewer.BackColor)
      GisPainter.Draw(g, v, viewer.Layers, viewer)
    End Using
    If bmp IsNot Nothing Then bmp.RaisePaintExtra()
    If dpi > 0 Then b.SetResolution(dpi, dpi)
  End Sub
End Class

Public Class TGIS_CSCoordinateSystem
  Public ReadOnly EPSG As Integer
  Friend Sub New(code As Integer)
    EPSG = code
  End Sub
End Class

Public Class TGIS_CSProjectedCoordinateSystem
  Inherits TGIS_CSCoordinateSystem
  Friend Sub New(code As Integer)
    MyBase.New(code)
  End Sub
End Class

Public Class TGIS_CSProjectedCoordinateSystemList
  Friend Sub New()
  End Sub
  Public Function ByEPSG(code As Integer) As TGIS_CSProjectedCoordinateSystem
    ' Any positive code gives a system here, whether or not it names a known projection. Only zero
    ' or a negative code gives Nothing.
    Return If(code > 0, New TGIS_CSProjectedCoordinateSystem(code), Nothing)
  End Function
End Class

' Units of length, Factor metres each; Auto (metric) switches to km for large values.
Public Class TGIS_CSUnits
  Friend Code As Integer = 9001, Symbol As String = "m", Factor As Double = 1, Auto As Boolean
  Public DescriptionEx As String

  Private Function Text(x As Double, u As String, pretty As Boolean) As String
    Return If(pretty, x.ToString("N2"), x.ToString("0.###")) & " " & u
  End Function

  Public Function AsLinear(value As Double, prettyPrint As Boolean) As String
    If Auto AndAlso Math.Abs(value) >= 1000 Then Return Text(value / 1000, "km", prettyPrint)
    Return Text(value / Factor, Symbol, prettyPrint)
  End Function

  ' format: "%s" stands for the number and its linear unit, as in "%s²".
  Public Function AsAreal(value As Double, prettyPrint As Boolean, format As String) As String
    Dim s = If(Auto AndAlso Math.Abs(value) >= 1000000.0, Text(value / 1000000.0, "km", prettyPrint), Text(value / Factor / Factor, Symbol, prettyPrint))
    Return If(format IsNot Nothing AndAlso format.Contains("%s"), format.Replace("%s", s), s & "²")
  End Function
End Class

Public Class TGIS_CSUnitsList
  Friend Sub New()
  End Sub
  ' 9001 metre, 9036 kilometre, 9002 foot; any other code: metric, m or km.
  Public Function ByEPSG(code As Integer) As TGIS_CSUnits
    Select Case code
      Case 9001 : Return New TGIS_CSUnits With {.Code = code}
      Case 9036 : Return New TGIS_CSUnits With {.Code = code, .Symbol = "km", .Factor = 1000}
      Case 9002 : Return New TGIS_CSUnits With {.Code = code, .Symbol = "ft", .Factor = 0.3048}
      Case Else : Return New TGIS_CSUnits With {.Code = code, .Auto = True}
    End Select
  End Function
End Class

' Prepare gives an Image for a raster file, the name of a vector file (SVG; painted as a plain
' marker), Nothing for a missing file.
Public Class TGIS_SymbolList
  Private ReadOnly _cache As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
  Friend Sub New()
  End Sub
  Public Function Prepare(path As String) As Object
    Dim sym As Object = Nothing
    If path Is Nothing OrElse _cache.TryGetValue(path, sym) Then Return sym
    Dim p = path.Replace("\"c, IO.Path.DirectorySeparatorChar)
    If IO.File.Exists(p) Then
      Try
        sym = Image.FromFile(p)
      Catch
        sym = p
      End Try
    End If
    _cache(path) = sym
    Return sym
  End Function
End Class

Public NotInheritable Class TGIS_Utils
  Private Sub New()
  End Sub

  Friend Shared Unlicensed As Boolean = True

  ' The licence call: no key is accepted; the map is marked unlicensed and nothing is blocked.
  Public Shared Sub SetLicense(key As String)
    Unlicensed = True
  End Sub

  Public Shared ReadOnly Property GisWholeWorld As New TGIS_Extent(-1.0E+300, -1.0E+300, 1.0E+300, 1.0E+300)
  Public Shared ReadOnly Property SymbolList As New TGIS_SymbolList
  Public Shared ReadOnly Property CSProjectedCoordinateSystemList As New TGIS_CSProjectedCoordinateSystemList
  Public Shared ReadOnly Property CSUnitsList As New TGIS_CSUnitsList

  Public Shared Function GisCenterPoint(extent As TGIS_Extent) As TGIS_Point
    Return New TGIS_Point((extent.XMin + extent.XMax) / 2, (extent.YMin + extent.YMax) / 2)
  End Function

  Public Shared Function GisExtent(xmin As Double, ymin As Double, xmax As Double, ymax As Double) As TGIS_Extent
    Return New TGIS_Extent(Math.Min(xmin, xmax), Math.Min(ymin, ymax), Math.Max(xmin, xmax), Math.Max(ymin, ymax))
  End Function

  ' An image layer for a raster file name, KML for .kml, else a vector layer.
  Public Shared Function GisCreateLayer(name As String, path As String) As TGIS_Layer
    Dim ext = IO.Path.GetExtension(If(path, "")).ToLowerInvariant()
    Dim l As TGIS_Layer = If({".bmp", ".jpg", ".jpeg", ".png", ".tif", ".tiff", ".gif"}.Contains(ext), New TGIS_LayerPixel,
                If(ext = ".kml", New TGIS_LayerKML, New TGIS_LayerVector))
    l.Name = name : l.Path = path
    Return l
  End Function
End Class

' A layer's attributes as a table, a row per shape within the extent.
Public Class TGIS_DataSet
  Inherits DataSet
  Public [ReadOnly], ShowInternalFields As Boolean, CurrentUid As Integer

  Public Sub Open(layer As TGIS_LayerVector, extent As TGIS_Extent)
    Tables.Clear()
    Dim t = Tables.Add(If(String.IsNullOrEmpty(layer.Name), "Layer", layer.Name))
    Dim names = If(ShowInternalFields, {"GIS_UID", "GIS_SELECTED"}, New String() {}).Concat(layer.Fields.Select(Function(f) f.Name)).ToList()
    For Each n In names
      Dim f = layer.FindField(n)
      t.Columns.Add(n, If(f Is Nothing, If(n = "GIS_UID", GetType(Long), GetType(Boolean)), If(f.Type = TGIS_FieldType.Number, GetType(Double), GetType(String))))
    Next
    For Each s In layer.Shapes.Where(Function(x) x.Extent.Intersects(extent))
      t.Rows.Add(names.Select(Function(n) If(s.GetField(n), DBNull.Value)).ToArray())
    Next
    t.AcceptChanges()
    For Each c As DataColumn In t.Columns
      c.ReadOnly = [ReadOnly]
    Next
  End Sub
End Class

' Finds shapes by attribute. FormulasString names the fields searched (the left side of each
' "field = ..." formula, split by ";" or lines). A match is described by a TStrings:
' "GIS_UID=n", "GIS_FIELD=field", then "name=value" for each field.
Public Class TGIS_Geocoding
  Private ReadOnly _layer As TGIS_LayerVector, _found As New List(Of Tuple(Of TGIS_Shape, String))
  Public Offset As Double, FormulasString As String = ""

  Public Sub New(layer As TGIS_LayerVector)
    _layer = layer
  End Sub

  ' exact: shapes whose field equals the text; loose: shapes whose field contains it.
  Public Function Match(text As String, ByRef exact As TObjectList(Of Object), ByRef loose As TObjectList(Of Object)) As Boolean
    Dim fields = FormulasString.Split({";"c, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).
          Select(Function(f) f.Split("="c)(0).Trim()).Where(Function(f) f.Length > 0).ToList()
    If fields.Count = 0 Then Throw New EGIS_Exception("No formula")
    exact = New TObjectList(Of Object) : loose = New TObjectList(Of Object)
    Dim key = If(text, "").Trim()
    For Each s In _layer.Shapes
      For Each f In fields
        Dim v = Convert.ToString(s.GetField(f)), t As New TStrings From {"GIS_UID=" & s.Uid, "GIS_FIELD=" & f}
        t.AddRange(_layer.Fields.Select(Function(x) x.Name & "=" & Convert.ToString(s.GetField(x.Name))))
        If String.Equals(v, key, StringComparison.OrdinalIgnoreCase) Then
          exact.Add(t) : Exit For
        ElseIf key.Length > 0 AndAlso v.IndexOf(key, StringComparison.OrdinalIgnoreCase) >= 0 Then
          loose.Add(t) : Exit For
        End If
      Next
    Next
    Return exact.Count + loose.Count > 0
  End Function

  ' Keeps the exact matches (and the loose ones when extendedScope), only the first when
  ' findFirst, each shape once when unique; gives their number.
  Public Function ParseEx(exact As TObjectList(Of Object), loose As TObjectList(Of Object), findFirst As Boolean, extendedScope As Boolean, unique As Boolean) As Integer
    _found.Clear()
    For Each t In If(exact, New TObjectList(Of Object)).Concat(If(extendedScope AndAlso loose IsNot Nothing, loose, New TObjectList(Of Object))).OfType(Of TStrings)()
      Dim s = _layer.GetShape(CLng(t(0).Substring(8)))
      If s Is Nothing OrElse (unique AndAlso _found.Any(Function(x) x.Item1 Is s)) Then Continue For
      _found.Add(Tuple.Create(s, t(1).Substring(10)))
      If findFirst Then Exit For
    Next
    Return _found.Count
  End Function

  Public Function Uid(index As Integer) As Object
    Return _found(index).Item1.Uid
  End Function

  ' The second shape of a match (a crossing): a one-field match has none.
  Public Function UidEx(index As Integer) As Object
    Return Nothing
  End Function

  Public Function Query(index As Integer) As String
    Dim m = _found(index)
    Return m.Item2 & " = '" & Convert.ToString(m.Item1.GetField(m.Item2)) & "'"
  End Function

  ' The middle of the match, Offset map units to the right of a line.
  Public Function Point(index As Integer) As TGIS_Point
    Dim a As Double, p = _found(index).Item1.MidPoint(a)
    Return New TGIS_Point(p.X + Offset * Math.Sin(a), p.Y - Offset * Math.Cos(a))
  End Function
End Class

Public Class TGIS_EditorLinesStyle
  Public PenWidth As Integer = 2, PenStyle As TGIS_PenStyle = TGIS_PenStyle.Dot, PenColor As TGIS_Color = TGIS_Color.Yellow
  Public BrushColor As TGIS_Color = TGIS_Color.Red, BrushStyle As TGIS_BrushStyle = TGIS_BrushStyle.Cross
End Class

' The measuring editor: CreateShape starts a shape; in Edit mode each left click adds a vertex.
Public Class TGIS_Editor
  Private ReadOnly _viewer As TGIS_ViewerWnd
  Private _shape As TGIS_Shape
  Public ReadOnly EditingLinesStyle As New TGIS_EditorLinesStyle
  Public Mode As TGIS_EditorMode

  Friend Sub New(viewer As TGIS_ViewerWnd)
    _viewer = viewer
  End Sub

  Public Function CurrentShape() As TGIS_Shape
    Return _shape
  End Function

  Public Sub CreateShape(layer As TGIS_LayerVector, pt As TGIS_Point, type As TGIS_ShapeType)
    _shape = layer.CreateShape(type)
    _shape.AddPart()
    _shape.AddPoint(pt)
    _viewer.EditorChanged()
  End Sub

  Friend Sub AddVertex(pt As TGIS_Point)
    If _shape Is Nothing Then Return
    Dim r = _shape.Parts.Last()
    r.Insert(If(Mode = TGIS_EditorMode.Reversed, 0, r.Count), pt)
    _shape.Changed()
    _viewer.EditorChanged()
  End Sub

  ' Takes back the last vertex added.
  Public Sub Undo()
    If _shape Is Nothing OrElse _shape.Parts.Last().Count = 0 Then Return
    Dim r = _shape.Parts.Last()
    r.RemoveAt(If(Mode = TGIS_EditorMode.Reversed, 0, r.Count - 1))
    _shape.Changed()
    _shape.Owner.ResetExtent()
    _viewer.EditorChanged()
  End Sub

  Public Sub DeleteShape()
    If _shape Is Nothing Then Return
    _shape.Owner.RemoveShape(_shape)
    EndEdit()
  End Sub

  Public Sub EndEdit()
    If _shape Is Nothing Then Return
    _shape = Nothing
    _viewer.EditorChanged()
  End Sub
End Class

End Namespace
