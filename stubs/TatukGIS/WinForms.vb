' A plain stand-in for the TatukGIS kit (TatukGIS.NDK.WinForms), written for this project: a viewer
' that paints the layers plainly and handles pan, zoom, rotation and the measuring editor; the
' legend, scale bar, north arrow and print preview are plain controls.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports TatukGIS.NDK

Namespace TatukGIS.NDK.WinForms

' Map to screen: rotate by Angle about Rp, then scale by Zoom (pixels per map unit) about the centre
' (Cx, Cy, rotated map space) at the middle of a W x H surface; y grows upwards.
Friend Class GisView
  Friend W As Integer = 1, H As Integer = 1, Zoom As Double = 1, Cx, Cy, Angle As Double, Rp As TGIS_Point

  Friend Function Rot(p As TGIS_Point, sign As Integer) As TGIS_Point
    If Angle = 0 Then Return p
    Dim c = Math.Cos(sign * Angle), s = Math.Sin(sign * Angle), dx = p.X - Rp.X, dy = p.Y - Rp.Y
    Return New TGIS_Point(Rp.X + dx * c - dy * s, Rp.Y + dx * s + dy * c)
  End Function

  Friend Function ToScreen(p As TGIS_Point) As PointF
    Dim q = Rot(p, 1), x = W / 2 + (q.X - Cx) * Zoom, y = H / 2 - (q.Y - Cy) * Zoom
    Return New PointF(CSng(Math.Max(-100000.0, Math.Min(100000.0, x))), CSng(Math.Max(-100000.0, Math.Min(100000.0, y))))
  End Function

  Friend Function ToMap(x As Double, y As Double) As TGIS_Point
    Return Rot(New TGIS_Point(Cx + (x - W / 2) / Zoom, Cy - (y - H / 2) / Zoom), -1)
  End Function

  Friend Property Center As TGIS_Point
    Get
      Return Rot(New TGIS_Point(Cx, Cy), -1)
    End Get
    Set(value As TGIS_Point)
      Dim q = Rot(value, 1)
      Cx = q.X : Cy = q.Y
    End Set
  End Property

  Friend Function Visible() As TGIS_Extent
    Return {ToMap(0, 0), ToMap(W, 0), ToMap(0, H), ToMap(W, H)}.Aggregate(TGIS_Extent.Empty, Function(e, p) e.Union(p))
  End Function

  ' Centres the extent and scales it to fit (a point keeps the zoom).
  Friend Sub Fit(e As TGIS_Extent)
    If e.IsEmpty Then Return
    Dim ew = e.XMax - e.XMin, eh = e.YMax - e.YMin
    If ew > 0 OrElse eh > 0 Then Zoom = Math.Min(If(ew > 0, W / ew, Double.MaxValue), If(eh > 0, H / eh, Double.MaxValue))
    Center = New TGIS_Point((e.XMin + e.XMax) / 2, (e.YMin + e.YMax) / 2)
  End Sub
End Class

Friend Module GisPainter
  Friend Function Px(twips As Double, min As Single) As Single
    Return Math.Max(min, CSng(Math.Abs(twips) / 15))
  End Function

  Friend Function MakePen(c As TGIS_Color, width As Single, style As TGIS_PenStyle) As Pen
    If style = TGIS_PenStyle.Clear Then Return Nothing
    Return New Pen(c.ToColor(), width) With {.DashStyle = If(style = TGIS_PenStyle.Dash, DashStyle.Dash, If(style = TGIS_PenStyle.Dot, DashStyle.Dot, DashStyle.Solid))}
  End Function

  Friend Function MakeBrush(c As TGIS_Color, style As TGIS_BrushStyle) As Brush
    If style = TGIS_BrushStyle.Clear Then Return Nothing
    If style = TGIS_BrushStyle.Cross Then Return New HatchBrush(HatchStyle.Cross, c.ToColor(), Color.Transparent)
    Return New SolidBrush(c.ToColor())
  End Function

  Friend Function Screen(v As GisView, r As List(Of TGIS_Point)) As PointF()
    Return r.Select(Function(p) v.ToScreen(p)).ToArray()
  End Function

  ' The layers in order, each with its labels on top, then the selection.
  Friend Sub Draw(g As Graphics, v As GisView, layers As List(Of TGIS_LayerVector), viewer As TGIS_ViewerWnd)
    g.SmoothingMode = SmoothingMode.AntiAlias
    Dim vis = v.Visible(), selected As New List(Of TGIS_Shape), fonts As New Dictionary(Of String, Font)
    For Each l In layers.ToList()
      Dim labels As New List(Of Tuple(Of TGIS_Shape, TGIS_ParamsSectionVector))
      For Each s In l.Shapes.Where(Function(x) x.Extent.Intersects(vis))
        For Each p In l.StylesFor(s, v.Zoom)
          DrawShape(g, v, s, p)
          labels.Add(Tuple.Create(s, p))
        Next
        If s.IsSelected AndAlso labels.Count > 0 AndAlso labels.Last().Item1 Is s Then selected.Add(s)
      Next
      For Each t In labels
        DrawLabel(g, v, t.Item1, t.Item2, fonts)
      Next
    Next
    Dim c = Color.FromArgb(CInt(Math.Max(0, Math.Min(255, 2.55 * (100 - viewer.SelectionTransparency)))), viewer.SelectionColor)
    For Each s In selected
      Highlight(g, v, s, c, Px(viewer.SelectionWidth, 2), viewer.SelectionOutlineOnly)
    Next
    For Each f In fonts.Values
      f.Dispose()
    Next
  End Sub

  ' One shape: markers at points (and one-point parts), lines, or filled and outlined polygons.
  Friend Sub Geom(g As Graphics, v As GisView, s As TGIS_Shape, line As Pen, outline As Pen, fill As Brush, marker As Action(Of PointF))
    For Each pts In s.Parts.Select(Function(r) Screen(v, r)).Where(Function(x) x.Length > 0)
      If s.ShapeType = TGIS_ShapeType.Point OrElse pts.Length = 1 Then
        If marker IsNot Nothing Then Array.ForEach(pts, marker)
      ElseIf s.ShapeType = TGIS_ShapeType.Arc OrElse pts.Length = 2 Then
        If line IsNot Nothing Then g.DrawLines(line, pts)
      Else
        If fill IsNot Nothing Then g.FillPolygon(fill, pts)
        If outline IsNot Nothing Then g.DrawPolygon(outline, pts)
      End If
    Next
  End Sub

  Friend Sub DrawShape(g As Graphics, v As GisView, s As TGIS_Shape, p As TGIS_ParamsSectionVector)
    Dim w = Px(p.Line.Width, 1)
    Using line = MakePen(p.Line.Color, w, p.Line.Style), outline = MakePen(p.Line.OutlineColor, w, p.Line.OutlineStyle), b = MakeBrush(p.Line.Color, p.Line.Pattern)
      Geom(g, v, s, line, outline, b, Sub(pt) DrawMarker(g, pt, p.Marker))
    End Using
  End Sub

  Friend Sub DrawMarker(g As Graphics, pt As PointF, m As TGIS_ParamsMarker)
    Dim size = Px(m.Size, 4), img = TryCast(m.Symbol, Image)
    If img IsNot Nothing Then
      Dim st = g.Save()
      g.TranslateTransform(pt.X, pt.Y)
      g.RotateTransform(CSng(-m.SymbolRotate * 180 / Math.PI))
      g.DrawImage(img, -size / 2, -size / 2, size, size)
      g.Restore(st)
    Else
      Using b As New SolidBrush(m.Color.ToColor()), pen As New Pen(m.OutlineColor.ToColor(), Px(m.OutlineWidth, 1))
        g.FillEllipse(b, pt.X - size / 2, pt.Y - size / 2, size, size)
        g.DrawEllipse(pen, pt.X - size / 2, pt.Y - size / 2, size, size)
      End Using
    End If
  End Sub

  Friend Sub DrawLabel(g As Graphics, v As GisView, s As TGIS_Shape, p As TGIS_ParamsSectionVector, fonts As Dictionary(Of String, Font))
    Dim L = p.Labels, text = If(L.Value <> "", L.Value, If(L.Field <> "", Convert.ToString(s.GetField(L.Field)), ""))
    If String.IsNullOrEmpty(text) Then Return
    Dim size = CSng(Math.Max(4, If(L.FontSize > 0, L.FontSize / 20.0, L.Font.Size))), key = L.Font.Name & "|" & size, font As Font = Nothing
    If Not fonts.TryGetValue(key, font) Then
      font = New Font(If(L.Font.Name, "Arial"), size)
      fonts(key) = font
    End If
    Dim a As Double, at = v.ToScreen(s.MidPoint(a)), deg = -L.Rotate * 180 / Math.PI
    If L.Alignment = TGIS_LabelAlignment.Follow AndAlso s.ShapeType = TGIS_ShapeType.Arc Then deg -= (a + v.Angle) * 180 / Math.PI
    deg = ((deg Mod 360) + 540) Mod 360 - 180
    If Math.Abs(deg) > 90 Then deg -= Math.Sign(deg) * 180
    Dim sz = g.MeasureString(text, font), m = If(s.ShapeType = TGIS_ShapeType.Arc, 2.0F, Px(p.Marker.Size, 4) / 2 + 2), o As PointF
    Select Case L.Position
      Case TGIS_LabelPosition.UpCenter : o = New PointF(-sz.Width / 2, -sz.Height - m)
      Case TGIS_LabelPosition.MiddleRight : o = New PointF(m, -sz.Height / 2)
      Case TGIS_LabelPosition.DownLeft : o = New PointF(-sz.Width - m, m)
      Case Else : o = New PointF(-sz.Width / 2, -sz.Height / 2)
    End Select
    Dim st = g.Save()
    g.TranslateTransform(at.X, at.Y)
    g.RotateTransform(CSng(deg))
    If L.OutlineStyle <> TGIS_PenStyle.Clear Then
      Using b As New SolidBrush(L.Color.ToColor()), pen = MakePen(L.OutlineColor, 1, L.OutlineStyle)
        g.FillRectangle(b, o.X, o.Y, sz.Width, sz.Height)
        g.DrawRectangle(pen, o.X, o.Y, sz.Width, sz.Height)
      End Using
    End If
    Using b As New SolidBrush(L.FontColor.ToColor())
      g.DrawString(text, font, b, o)
    End Using
    g.Restore(st)
  End Sub

  Friend Sub Highlight(g As Graphics, v As GisView, s As TGIS_Shape, c As Color, w As Single, outlineOnly As Boolean)
    Using pen As New Pen(c, w), b As New SolidBrush(c)
      Geom(g, v, s, pen, pen, If(outlineOnly, Nothing, b), Sub(pt) g.DrawEllipse(pen, pt.X - 2 * w, pt.Y - 2 * w, 4 * w, 4 * w))
    End Using
  End Sub
End Module

' Left mouse: Drag pans, Zoom zooms in on a click or to a dragged box (right click: out),
' Edit adds a vertex to the editor's shape. Select and UserDefined leave clicks to the program.
Public Class TGIS_ViewerWnd
  Inherits Control
  Friend ReadOnly Layers As New List(Of TGIS_LayerVector), View As New GisView
  Private _lock As Integer, _dirty As Boolean = True, _fitted, _inPaint As Boolean, _cache As Bitmap, _lastW As Integer
  Private _mode As TGIS_ViewerMode = TGIS_ViewerMode.Drag, _userCursor As Cursor = Cursors.Hand, _down As Point?, _move As Point, _flash As TGIS_Shape
  Public ReadOnly Editor As TGIS_Editor
  Public CS As New TGIS_CSCoordinateSystem(0)
  ''' <summary>
  ''' Of these flags, the stub reads only KeepScale (on resize), BorderStyle (in painting),
  ''' SelectionOutlineOnly and MinZoomSize. UseRTree and IncrementalPaint are stored but never read,
  ''' so painting always walks every shape in one pass. In TatukGIS these turn on spatial indexing
  ''' of layers and progressive painting.
  ''' </summary>
  Public BorderStyle As BorderStyle, KeepScale, UseRTree, IncrementalPaint, SelectionOutlineOnly As Boolean, MinZoomSize As Integer = 5
  Public SelectionColor As Color = Color.Blue, SelectionTransparency As Double = 30, SelectionWidth As Double = 60, RestrictedExtent As TGIS_Extent

  Public Event EditorChangeEvent As EventHandler
  Public Event ZoomChangeEvent As EventHandler
  Public Event PaintExtraEvent As EventHandler(Of TGIS_RendererEventArgs)
  Friend Event LayersChanged As EventHandler

  Public Sub New()
    SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
    Editor = New TGIS_Editor(Me)
    BackColor = Color.White
  End Sub

  Public ReadOnly Property Items As TGIS_List(Of TGIS_Layer)
    Get
      Return New TGIS_List(Of TGIS_Layer)(Layers)
    End Get
  End Property

  ''' <summary>
  ''' Only stores a new coordinate system object. Nothing in this stub's drawing, hit-testing or
  ''' extent code reads CS, so layers are always drawn in their own coordinates. TatukGIS instead
  ''' reprojects the layers on the fly into the viewer's system.
  ''' </summary>
  Public Sub SetCSByEPSG(code As Integer)
    CS = New TGIS_CSCoordinateSystem(code)
  End Sub

  Public Property Mode As TGIS_ViewerMode
    Get
      Return _mode
    End Get
    Set(value As TGIS_ViewerMode)
      _mode = value
      Cursor = If(value = TGIS_ViewerMode.Drag, Cursors.Hand, If(value = TGIS_ViewerMode.UserDefined, _userCursor, If(value = TGIS_ViewerMode.Select, Cursors.Arrow, Cursors.Cross)))
    End Set
  End Property

  Public Property CursorForUserDefined As Cursor
    Get
      Return _userCursor
    End Get
    Set(value As Cursor)
      _userCursor = value
      Mode = _mode
    End Set
  End Property

  ' Radians, counter-clockwise, about RotationPoint.
  Public Property RotationAngle As Double
    Get
      Return View.Angle
    End Get
    Set(value As Double)
      View.Angle = value
      ViewChanged()
    End Set
  End Property

  Public Property RotationPoint As TGIS_Point
    Get
      Return View.Rp
    End Get
    Set(value As TGIS_Point)
      Dim c = View.Center
      View.Rp = value
      View.Center = c
      ViewChanged()
    End Set
  End Property

  ' Pixels per map unit.
  Public Property Zoom As Double
    Get
      Return View.Zoom
    End Get
    Set(value As Double)
      If value <= 0 OrElse Double.IsNaN(value) OrElse Double.IsInfinity(value) Then Return
      View.Zoom = value
      ViewChanged()
    End Set
  End Property

  ' The extent of all the data.
  Public Function Extent() As TGIS_Extent
    Return Layers.Aggregate(TGIS_Extent.Empty, Function(e, l) e.Union(l.Extent))
  End Function

  ' The part of the map on screen.
  Public Property VisibleExtent As TGIS_Extent
    Get
      SyncSize()
      Return View.Visible()
    End Get
    Set(value As TGIS_Extent)
      SyncSize()
      View.Fit(value)
      ViewChanged()
    End Set
  End Property

  Public Function IsEmpty() As Boolean
    Return Layers.Count = 0
  End Function

  Public Function InPaint() As Boolean
    Return _inPaint
  End Function

  Public Sub Add(layer As TGIS_LayerVector)
    layer.Viewer = Me
    Layers.Add(layer)
    RaiseEvent LayersChanged(Me, EventArgs.Empty)
    Redraw()
  End Sub

  Public Sub Delete(name As String)
    For Each l In Layers.Where(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase)).ToList()
      Layers.Remove(l)
      l.Viewer = Nothing
    Next
    RaiseEvent LayersChanged(Me, EventArgs.Empty)
    Redraw()
  End Sub

  Public Function [Get](name As String) As TGIS_LayerVector
    Return Layers.FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
  End Function

  ' While locked the map is not repainted.
  Public Sub Lock()
    _lock += 1
  End Sub

  Public Sub Unlock()
    If _lock > 0 Then _lock -= 1
    If _lock = 0 AndAlso _dirty Then Invalidate(True)
  End Sub

  Friend Sub Redraw()
    _dirty = True
    If _lock = 0 Then Invalidate(True)
  End Sub

  Public Sub InvalidateWholeMap()
    Redraw()
  End Sub

  Public Sub ControlUpdateWholeMap()
    Redraw()
    If _lock = 0 Then Update()
  End Sub

  ' Fits the data, with a small margin.
  Public Sub FullExtent()
    Dim e = Extent, m = Math.Max(e.XMax - e.XMin, e.YMax - e.YMin) * 0.02
    VisibleExtent = New TGIS_Extent(e.XMin - m, e.YMin - m, e.XMax + m, e.YMax + m)
  End Sub

  Public Sub FullExtentZoom()
    FullExtent()
  End Sub

  ' Scales the zoom by factor keeping the map point under screen (x, y) in place.
  Public Sub ZoomBy(factor As Double, x As Double, y As Double)
    If factor <= 0 OrElse Double.IsNaN(factor) Then Return
    Dim p = ScreenToMap(New Point(CInt(x), CInt(y)))
    View.Zoom *= factor
    Dim q = View.ToScreen(p)
    View.Cx += (q.X - x) / View.Zoom
    View.Cy -= (q.Y - y) / View.Zoom
    ViewChanged()
  End Sub

  Public Function ScreenToMap(pt As Point) As TGIS_Point
    SyncSize()
    Return View.ToMap(pt.X, pt.Y)
  End Function

  ' The shape nearest to pt within prec map units, over all layers.
  Public Function Locate(pt As TGIS_Point, prec As Double, Optional visibleOnly As Boolean = False) As TGIS_Shape
    Dim best = Double.MaxValue, hit As TGIS_Shape = Nothing
    For Each l In Layers
      hit = If(l.Nearest(pt, prec, visibleOnly, best), hit)
    Next
    Return hit
  End Function

  Friend Sub EditorChanged()
    Redraw()
    RaiseEvent EditorChangeEvent(Me, EventArgs.Empty)
  End Sub

  Friend Sub FlashShape(s As TGIS_Shape)
    If Not IsHandleCreated OrElse Not Visible OrElse _lock > 0 Then Return
    For k = 0 To 3
      _flash = If(k Mod 2 = 0, s, Nothing)
      Refresh()
      Threading.Thread.Sleep(80)
    Next
  End Sub

  Private Sub SyncSize()
    View.W = Math.Max(1, ClientSize.Width)
    View.H = Math.Max(1, ClientSize.Height)
  End Sub

  ' Keeps the centre inside RestrictedExtent, repaints and tells the listeners.
  Private Sub ViewChanged()
    Dim r = RestrictedExtent, c = View.Center
    If r.XMax > r.XMin AndAlso r.YMax > r.YMin Then View.Center = New TGIS_Point(Math.Max(r.XMin, Math.Min(r.XMax, c.X)), Math.Max(r.YMin, Math.Min(r.YMax, c.Y)))
    _fitted = True
    Redraw()
    RaiseEvent ZoomChangeEvent(Me, EventArgs.Empty)
  End Sub

  Protected Overrides Sub OnResize(e As EventArgs)
    If Not KeepScale AndAlso _lastW > 0 AndAlso ClientSize.Width > 0 Then View.Zoom *= ClientSize.Width / _lastW
    _lastW = ClientSize.Width
    _dirty = True
    MyBase.OnResize(e)
  End Sub

  Protected Overrides Sub OnBackColorChanged(e As EventArgs)
    Redraw()
    MyBase.OnBackColorChanged(e)
  End Sub

  Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
    Focus()
    If e.Button = MouseButtons.Left AndAlso (_mode = TGIS_ViewerMode.Drag OrElse _mode = TGIS_ViewerMode.Zoom) Then
      _down = e.Location : _move = e.Location
    ElseIf e.Button = MouseButtons.Left AndAlso _mode = TGIS_ViewerMode.Edit Then
      Editor.AddVertex(ScreenToMap(e.Location))
    ElseIf e.Button = MouseButtons.Right AndAlso _mode = TGIS_ViewerMode.Zoom Then
      ZoomBy(0.5, e.X, e.Y)
    End If
    MyBase.OnMouseDown(e)
  End Sub

  Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
    If _down.HasValue Then _move = e.Location : Invalidate()
    MyBase.OnMouseMove(e)
  End Sub

  Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
    If _down.HasValue Then
      Dim d = _down.Value, small = Math.Max(3, Math.Abs(MinZoomSize))
      _down = Nothing
      If _mode = TGIS_ViewerMode.Drag Then
        View.Cx -= (e.X - d.X) / View.Zoom
        View.Cy += (e.Y - d.Y) / View.Zoom
        ViewChanged()
      ElseIf Math.Abs(e.X - d.X) <= small AndAlso Math.Abs(e.Y - d.Y) <= small Then
        ZoomBy(2, e.X, e.Y)
      Else
        VisibleExtent = {d, e.Location, New Point(d.X, e.Y), New Point(e.X, d.Y)}.Aggregate(TGIS_Extent.Empty, Function(x, p) x.Union(ScreenToMap(p)))
      End If
    End If
    MyBase.OnMouseUp(e)
  End Sub

  ' Paints the map lying under a child control (transparent overlays).
  Friend Sub PaintBehind(g As Graphics, child As Control)
    If _cache Is Nothing Then g.Clear(BackColor) Else g.DrawImage(_cache, -child.Left, -child.Top)
  End Sub

  Protected Overrides Sub OnPaint(e As PaintEventArgs)
    _inPaint = True
    Try
      PaintMap(e.Graphics)
    Finally
      _inPaint = False
    End Try
    MyBase.OnPaint(e)
  End Sub

  Private Sub PaintMap(g As Graphics)
    SyncSize()
    If _dirty OrElse _cache Is Nothing OrElse _cache.Width <> View.W OrElse _cache.Height <> View.H Then
      If _cache Is Nothing OrElse _cache.Width <> View.W OrElse _cache.Height <> View.H Then
        If _cache IsNot Nothing Then _cache.Dispose()
        _cache = New Bitmap(View.W, View.H)
      End If
      If Not _fitted AndAlso Not Extent.IsEmpty Then View.Fit(Extent) : _fitted = True
      Using cg = Graphics.FromImage(_cache)
        cg.Clear(BackColor)
        GisPainter.Draw(cg, View, Layers, Me)
      End Using
      _dirty = False
    End If
    Dim panning = _down.HasValue AndAlso _mode = TGIS_ViewerMode.Drag
    If panning Then g.Clear(BackColor)
    g.DrawImage(_cache, If(panning, _move.X - _down.Value.X, 0), If(panning, _move.Y - _down.Value.Y, 0))
    g.SmoothingMode = SmoothingMode.AntiAlias
    Dim cur = Editor.CurrentShape, st = Editor.EditingLinesStyle
    If cur IsNot Nothing Then
      Using pen = MakePen(st.PenColor, Math.Max(1, st.PenWidth), st.PenStyle), b = MakeBrush(st.BrushColor, st.BrushStyle)
        Geom(g, View, cur, pen, pen, b, Nothing)
      End Using
      For Each pt In cur.Parts.SelectMany(Function(r) Screen(View, r))
        g.FillRectangle(Brushes.White, pt.X - 3, pt.Y - 3, 6, 6)
        g.DrawRectangle(Pens.Black, pt.X - 3, pt.Y - 3, 6, 6)
      Next
    End If
    If _flash IsNot Nothing Then Highlight(g, View, _flash, Color.FromArgb(200, Color.Red), 4, False)
    If _down.HasValue AndAlso _mode = TGIS_ViewerMode.Zoom Then
      Using pen As New Pen(Color.Gray) With {.DashStyle = DashStyle.Dash}
        g.DrawRectangle(pen, Math.Min(_down.Value.X, _move.X), Math.Min(_down.Value.Y, _move.Y), Math.Abs(_move.X - _down.Value.X), Math.Abs(_move.Y - _down.Value.Y))
      End Using
    End If
    RaiseEvent PaintExtraEvent(Me, New TGIS_RendererEventArgs())
    If TGIS_Utils.Unlicensed Then
      Using f As New Font("Arial", 7), b As New SolidBrush(Color.FromArgb(160, Color.Gray))
        g.DrawString("TatukGIS stand-in: unlicensed", f, b, 2, View.H - 13)
      End Using
    End If
    If BorderStyle = BorderStyle.FixedSingle Then g.DrawRectangle(Pens.Black, 0, 0, View.W - 1, View.H - 1)
    If BorderStyle = BorderStyle.Fixed3D Then ControlPaint.DrawBorder3D(g, ClientRectangle)
  End Sub

  Protected Overrides Sub Dispose(disposing As Boolean)
    If disposing AndAlso _cache IsNot Nothing Then _cache.Dispose()
    MyBase.Dispose(disposing)
  End Sub
End Class

Public Class TGIS_ViewerBmp
  Implements IDisposable
  Public Event PaintExtraEvent As EventHandler(Of TGIS_RendererEventArgs)
  ' Holds no bitmap of its own here: the export paints into the pixel layer's bitmap.
  Public Sub Dispose() Implements IDisposable.Dispose
  End Sub
  Friend Sub RaisePaintExtra()
    RaiseEvent PaintExtraEvent(Me, New TGIS_RendererEventArgs())
  End Sub
End Class

' Base of the scale bar and the north arrow, which follow their viewer and, when transparent,
' show the map under them.
Public MustInherit Class GisOverlay
  Inherits Control
  Protected _viewer As TGIS_ViewerWnd
  Public Transparent As Boolean

  Public Sub New()
    SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or
      ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw, True)
  End Sub

  Public Property GIS_Viewer As TGIS_ViewerWnd
    Get
      Return _viewer
    End Get
    Set(value As TGIS_ViewerWnd)
      If _viewer IsNot Nothing Then RemoveHandler _viewer.ZoomChangeEvent, AddressOf ViewerChanged
      If value IsNot Nothing Then AddHandler value.ZoomChangeEvent, AddressOf ViewerChanged
      _viewer = value
      Invalidate()
    End Set
  End Property

  Private Sub ViewerChanged(sender As Object, e As EventArgs)
    Invalidate()
  End Sub

  Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
    Dim v = TryCast(Parent, TGIS_ViewerWnd)
    If Not Transparent AndAlso BackColor.A = 255 Then
      e.Graphics.Clear(BackColor)
    ElseIf v IsNot Nothing Then
      v.PaintBehind(e.Graphics, Me)
    Else
      e.Graphics.Clear(If(Parent Is Nothing, SystemColors.Control, Parent.BackColor))
    End If
  End Sub
End Class

' A scale bar: a round distance in four blocks of DividerColor1/2, labelled in Units.
Public Class TGIS_ControlScale
  Inherits GisOverlay
  Public BorderStyle As BorderStyle, DividerColor1 As Color = Color.Black, DividerColor2 As Color = Color.White
  Public PrepareEvent As EventHandler, Units As New TGIS_CSUnits

  Public Property UnitsEPSG As Integer
    Get
      Return If(Units Is Nothing, 0, Units.Code)
    End Get
    Set(value As Integer)
      If value > 0 Then Units = TGIS_Utils.CSUnitsList.ByEPSG(value)
    End Set
  End Property

  Protected Overrides Sub OnPaint(e As PaintEventArgs)
    If PrepareEvent IsNot Nothing Then PrepareEvent.Invoke(Me, EventArgs.Empty)
    Dim g = e.Graphics
    If _viewer IsNot Nothing Then
      Dim len = Math.Max(10, Width - 12) / _viewer.Zoom, nice = 10 ^ Math.Floor(Math.Log10(len))
      nice *= {5, 2, 1}.First(Function(m) nice * m <= len OrElse m = 1)
      Dim w = CSng(nice * _viewer.Zoom / 4), y = Height - 9
      For k = 0 To 3
        Using b As New SolidBrush(If(k Mod 2 = 0, DividerColor1, DividerColor2))
          g.FillRectangle(b, 6 + k * w, y, w, 5)
        End Using
      Next
      Using pen As New Pen(ForeColor), b As New SolidBrush(ForeColor)
        g.DrawRectangle(pen, 6, y, w * 4, 5)
        g.DrawString(If(Units, New TGIS_CSUnits).AsLinear(nice, False), Font, b, 4, 0)
      End Using
    End If
    If BorderStyle <> BorderStyle.None Then ControlPaint.DrawBorder(g, ClientRectangle, ForeColor, ButtonBorderStyle.Solid)
    MyBase.OnPaint(e)
  End Sub
End Class

' A north arrow turned with the map (Path, a custom symbol file, is kept but not drawn).
Public Class TGIS_ControlNorthArrow
  Inherits GisOverlay
  Public Color1 As Color = Color.Black, Color2 As Color = Color.White, Path As String, Style As TGIS_ControlNorthArrowStyle

  ' Each style is a star of n rays of half-width wid (Arrow3: a short tail; Rose2: short diagonals),
  ' each ray's left half in Color1, its right half in Color2, edged in Color2.
  Protected Overrides Sub OnPaint(e As PaintEventArgs)
    Dim g = e.Graphics, a = If(_viewer Is Nothing, 0, _viewer.RotationAngle), th = Font.Height
    Dim r = CSng(Math.Max(4, Math.Min(Width, Height - th) / 2 - 2)), c = New PointF(Width / 2.0F, th + (Height - th) / 2.0F)
    Dim dir = Function(t As Double, l As Double) New PointF(CSng(c.X - l * Math.Sin(t)), CSng(c.Y - l * Math.Cos(t)))
    Dim n() = {1, 1, 2, 2, 2, 4, 8}, wid() = {0.45, 0.7, 0.3, 0.15, 0.25, 0.3, 0.3}, k = Math.Max(0, Math.Min(6, CInt(Style)))
    g.SmoothingMode = SmoothingMode.AntiAlias
    Using b1 As New SolidBrush(Color1), b2 As New SolidBrush(Color2), pen As New Pen(Color2), fb As New SolidBrush(ForeColor)
      For i = 0 To n(k) - 1
        Dim t = a + i * 2 * Math.PI / n(k), l = If((k = 6 AndAlso i Mod 2 = 1) OrElse (k = 2 AndAlso i = 1), r * 0.55, r)
        Dim tip = dir(t, l), lb = dir(t + Math.PI / 2, r * wid(k)), rb = dir(t - Math.PI / 2, r * wid(k))
        g.FillPolygon(b1, {c, tip, lb})
        g.FillPolygon(If(k = 0, b1, b2), {c, tip, rb})
        g.DrawPolygon(pen, {lb, tip, rb, c})
      Next
      Dim p = dir(a, r + th / 2.0F + 1), sz = g.MeasureString("N", Font)
      g.DrawString("N", Font, fb, p.X - sz.Width / 2, p.Y - sz.Height / 2)
    End Using
    MyBase.OnPaint(e)
  End Sub
End Class

Public Enum TGIS_ControlLegendMode : Layers : End Enum
<Flags> Public Enum TGIS_ControlLegendOption : None = 0 : End Enum

Public Class TGIS_ControlLegendDialogOptions
  Public VectorWizardUniqueLimit, VectorWizardUniqueSearchLimit As Integer
End Class

' The layers as a tree, top layer first (last with ReverseOrder); a check box shows or hides each.
Public Class TGIS_ControlLegend
  Inherits TreeView
  Private _viewer As TGIS_ViewerWnd, _filling As Boolean
  Public ReverseOrder As Boolean
  Public CompactView As Boolean, DialogOptions As TGIS_ControlLegendDialogOptions, Mode As TGIS_ControlLegendMode, Options As TGIS_ControlLegendOption

  Public Property GIS_Viewer As TGIS_ViewerWnd
    Get
      Return _viewer
    End Get
    Set(value As TGIS_ViewerWnd)
      If _viewer IsNot Nothing Then RemoveHandler _viewer.LayersChanged, AddressOf Fill
      _viewer = value
      If _viewer IsNot Nothing Then AddHandler _viewer.LayersChanged, AddressOf Fill
      Fill(Me, EventArgs.Empty)
    End Set
  End Property

  ''' <summary>
  ''' The legend shows only one node per layer, with its legend text or name and a visibility check
  ''' box. No style or section symbols are drawn, unlike the TatukGIS legend, which also shows each
  ''' layer's symbology.
  ''' </summary>
  Private Sub Fill(sender As Object, e As EventArgs)
    _filling = True
    Nodes.Clear()
    If _viewer IsNot Nothing Then
      Dim ls = _viewer.Layers.Where(Function(l) l.Params.Marker.ShowLegend).ToList()
      If Not ReverseOrder Then ls.Reverse()
      For Each l In ls
        Nodes.Add(New TreeNode(If(l.Params.Legend <> "", l.Params.Legend, l.Name)) With {.Tag = l, .Checked = l.Params.Visible})
      Next
    End If
    _filling = False
  End Sub

  Protected Overrides Sub OnAfterCheck(e As TreeViewEventArgs)
    Dim l = TryCast(e.Node.Tag, TGIS_LayerVector)
    If Not _filling AndAlso l IsNot Nothing Then
      l.Params.Visible = e.Node.Checked
      If _viewer IsNot Nothing Then _viewer.InvalidateWholeMap()
    End If
    MyBase.OnAfterCheck(e)
  End Sub

  Protected Overrides Sub OnDrawNode(e As DrawTreeNodeEventArgs)
    e.DrawDefault = True
    MyBase.OnDrawNode(e)
  End Sub
End Class

' Lays the viewer's visible map out on a page, framed.
Public Class TGIS_PrintManager
  Friend Sub PrintPage(viewer As TGIS_ViewerWnd, g As Graphics, bounds As Rectangle)
    Dim w = viewer.View, k = Math.Min(bounds.Width / w.W, bounds.Height / w.H)
    Dim v As New GisView With {.W = bounds.Width, .H = bounds.Height, .Angle = w.Angle, .Rp = w.Rp, .Cx = w.Cx, .Cy = w.Cy, .Zoom = w.Zoom * k}
    Dim st = g.Save()
    g.SetClip(bounds)
    g.TranslateTransform(bounds.X, bounds.Y)
    g.Clear(viewer.BackColor)
    GisPainter.Draw(g, v, viewer.Layers, viewer)
    g.Restore(st)
    g.DrawRectangle(Pens.Black, bounds)
  End Sub
End Class

' Shows the page in a plain window with Imprimir (print) and Fechar (close).
Public Class TGIS_ControlPrintPreviewSimple
  Inherits Control
  Public GIS_Viewer As TGIS_ViewerWnd, WindowPosition As FormStartPosition = FormStartPosition.CenterScreen

  Public Sub Preview(document As PrintDocument, manager As TGIS_PrintManager)
    If GIS_Viewer Is Nothing Then Return
    If manager Is Nothing Then manager = New TGIS_PrintManager()
    Dim page = New Rectangle(0, 0, 1169, 827), inner = New Rectangle(50, 50, 1069, 727)
    Try
      Dim ps = document.DefaultPageSettings, m = ps.Margins
      page = ps.Bounds
      inner = New Rectangle(m.Left, m.Top, page.Width - m.Left - m.Right, page.Height - m.Top - m.Bottom)
    Catch ex As Exception
    End Try
    Dim onPage As PrintPageEventHandler = Sub(s, e) manager.PrintPage(GIS_Viewer, e.Graphics, e.MarginBounds)
    AddHandler document.PrintPage, onPage
    Using img As New Bitmap(Math.Max(1, page.Width), Math.Max(1, page.Height)), g = Graphics.FromImage(img),
       f As New Form With {.Text = "Visualizar impressão", .StartPosition = WindowPosition, .Size = New Size(900, 700)},
       bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32},
       bPrint As New Button With {.Text = "Imprimir", .AutoSize = True},
       bClose As New Button With {.Text = "Fechar", .AutoSize = True, .DialogResult = DialogResult.Cancel}
      g.Clear(Color.White)
      manager.PrintPage(GIS_Viewer, g, inner)
      AddHandler bPrint.Click, Sub()
                    Try
                      document.Print()
                    Catch ex As Exception
                      MessageBox.Show(ex.Message, f.Text)
                    End Try
                  End Sub
      bar.Controls.AddRange({bPrint, bClose})
      f.Controls.Add(New PictureBox With {.Dock = DockStyle.Fill, .Image = img, .SizeMode = PictureBoxSizeMode.Zoom, .BackColor = Color.Gray})
      f.Controls.Add(bar)
      f.CancelButton = bClose
      f.ShowDialog(GIS_Viewer.FindForm())
    End Using
    RemoveHandler document.PrintPage, onPage
  End Sub
End Class

End Namespace
