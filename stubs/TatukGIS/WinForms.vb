' A plain stand-in for the TatukGIS kit (TatukGIS.NDK.WinForms), written for this project: the
' viewer control that paints the layers plainly and handles pan, zoom, rotation and the measuring
' editor; the legend, scale bar, north arrow and print preview are plain controls.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports TatukGIS.NDK

Namespace TatukGIS.NDK.WinForms

' Map to screen: rotate by Angle about Rp, then scale by Zoom (pixels per map unit) about the
' centre (Cx, Cy, in rotated map space) at the middle of a W x H surface; y grows upwards.
Friend Class GisView
    Friend W As Integer = 1, H As Integer = 1, Zoom As Double = 1, Cx As Double, Cy As Double, Angle As Double, Rp As TGIS_Point

    Friend Function Rot(p As TGIS_Point, sign As Integer) As TGIS_Point
        If Angle = 0 Then Return p
        Dim c = Math.Cos(sign * Angle), s = Math.Sin(sign * Angle), dx = p.X - Rp.X, dy = p.Y - Rp.Y
        Return New TGIS_Point(Rp.X + dx * c - dy * s, Rp.Y + dx * s + dy * c)
    End Function

    Friend Function ToScreen(p As TGIS_Point) As PointF
        Dim q = Rot(p, 1)
        Return New PointF(CSng(Math.Max(-100000.0, Math.Min(100000.0, W / 2 + (q.X - Cx) * Zoom))),
                          CSng(Math.Max(-100000.0, Math.Min(100000.0, H / 2 - (q.Y - Cy) * Zoom))))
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
        Dim e = TGIS_Extent.Empty
        For Each c In {New PointF(0, 0), New PointF(W, 0), New PointF(0, H), New PointF(W, H)}
            Dim p = ToMap(c.X, c.Y)
            e = e.Union(New TGIS_Extent(p.X, p.Y, p.X, p.Y))
        Next
        Return e
    End Function

    ' Centres the extent and scales it to fit (a point extent keeps the zoom).
    Friend Sub Fit(e As TGIS_Extent)
        If e.IsEmpty Then Return
        Dim ew = e.XMax - e.XMin, eh = e.YMax - e.YMin
        If ew > 0 OrElse eh > 0 Then Zoom = Math.Min(If(ew > 0, W / ew, Double.MaxValue), If(eh > 0, H / eh, Double.MaxValue))
        Center = New TGIS_Point((e.XMin + e.XMax) / 2, (e.YMin + e.YMax) / 2)
    End Sub
End Class

Friend NotInheritable Class GisPainter
    Private Sub New()
    End Sub

    Friend Shared Function Px(twips As Double, min As Single) As Single
        Return Math.Max(min, CSng(Math.Abs(twips) / 15))
    End Function

    Friend Shared Function MakePen(c As TGIS_Color, width As Single, style As TGIS_PenStyle) As Pen
        If style = TGIS_PenStyle.Clear Then Return Nothing
        Dim p As New Pen(c.ToColor(), width)
        If style = TGIS_PenStyle.Dash Then p.DashStyle = DashStyle.Dash
        If style = TGIS_PenStyle.Dot Then p.DashStyle = DashStyle.Dot
        Return p
    End Function

    Friend Shared Function MakeBrush(c As TGIS_Color, style As TGIS_BrushStyle) As Brush
        If style = TGIS_BrushStyle.Clear Then Return Nothing
        If style = TGIS_BrushStyle.Cross Then Return New HatchBrush(HatchStyle.Cross, c.ToColor(), Color.Transparent)
        Return New SolidBrush(c.ToColor())
    End Function

    ' Layers in order, then their labels, then the selection, as seen through v.
    Friend Shared Sub Draw(g As Graphics, v As GisView, layers As IEnumerable(Of TGIS_LayerVector), viewer As TGIS_ViewerWnd)
        g.SmoothingMode = SmoothingMode.AntiAlias
        Dim vis = v.Visible(), selected As New List(Of TGIS_Shape), fonts As New Dictionary(Of String, Font)
        Try
            For Each l In layers.ToList()
                Dim labels As New List(Of KeyValuePair(Of TGIS_Shape, TGIS_ParamsSectionVector))
                For Each s In l.Shapes
                    If Not s.Extent.Intersects(vis) Then Continue For
                    Dim shown = False
                    For Each p In l.StylesFor(s, v.Zoom)
                        DrawShape(g, v, s, p)
                        labels.Add(New KeyValuePair(Of TGIS_Shape, TGIS_ParamsSectionVector)(s, p))
                        shown = True
                    Next
                    If shown AndAlso s.IsSelected Then selected.Add(s)
                Next
                For Each kv In labels
                    DrawLabel(g, v, kv.Key, kv.Value, fonts)
                Next
            Next
            If viewer IsNot Nothing Then
                Dim c = Color.FromArgb(CInt(Math.Max(0, Math.Min(255, 255 * (100 - viewer.SelectionTransparency) / 100))), viewer.SelectionColor)
                Dim w = Px(viewer.SelectionWidth, 2)
                For Each s In selected
                    Highlight(g, v, s, c, w, viewer.SelectionOutlineOnly)
                Next
            End If
        Finally
            For Each f In fonts.Values
                f.Dispose()
            Next
        End Try
    End Sub

    Friend Shared Function ScreenPart(v As GisView, part As List(Of TGIS_Point)) As PointF()
        Return part.Select(Function(p) v.ToScreen(p)).ToArray()
    End Function

    Friend Shared Sub DrawShape(g As Graphics, v As GisView, s As TGIS_Shape, p As TGIS_ParamsSectionVector)
        For Each part In s.Parts
            Dim pts = ScreenPart(v, part)
            If pts.Length = 0 Then Continue For
            If s.ShapeType = TGIS_ShapeType.Point OrElse pts.Length = 1 Then
                For Each pt In pts
                    DrawMarker(g, pt, p.Marker)
                Next
            ElseIf s.ShapeType = TGIS_ShapeType.Arc OrElse pts.Length = 2 Then
                Using pen = MakePen(p.Line.Color, Px(p.Line.Width, 1), p.Line.Style)
                    If pen IsNot Nothing Then g.DrawLines(pen, pts)
                End Using
            Else
                Using b = MakeBrush(p.Line.Color, p.Line.Pattern), pen = MakePen(p.Line.OutlineColor, Px(p.Line.Width, 1), p.Line.OutlineStyle)
                    If b IsNot Nothing Then g.FillPolygon(b, pts)
                    If pen IsNot Nothing Then g.DrawPolygon(pen, pts)
                End Using
            End If
        Next
    End Sub

    Friend Shared Sub DrawMarker(g As Graphics, pt As PointF, m As TGIS_ParamsMarker)
        Dim size = Px(m.Size, 4), r = New RectangleF(pt.X - size / 2, pt.Y - size / 2, size, size)
        Dim img = TryCast(m.Symbol, Image)
        If img IsNot Nothing Then
            Dim st = g.Save()
            g.TranslateTransform(pt.X, pt.Y)
            g.RotateTransform(CSng(-m.SymbolRotate * 180 / Math.PI))
            g.DrawImage(img, -size / 2, -size / 2, size, size)
            g.Restore(st)
            Return
        End If
        Using b As New SolidBrush(m.Color.ToColor()), pen As New Pen(m.OutlineColor.ToColor(), Px(m.OutlineWidth, 1))
            g.FillEllipse(b, r)
            g.DrawEllipse(pen, r)
        End Using
    End Sub

    Friend Shared Sub DrawLabel(g As Graphics, v As GisView, s As TGIS_Shape, p As TGIS_ParamsSectionVector, fonts As Dictionary(Of String, Font))
        Dim L = p.Labels
        Dim text = If(Not String.IsNullOrEmpty(L.Value), L.Value, If(String.IsNullOrEmpty(L.Field), "", Convert.ToString(s.GetField(L.Field))))
        If String.IsNullOrEmpty(text) Then Return
        Dim size = CSng(Math.Max(4, If(L.FontSize > 0, L.FontSize / 20.0, L.Font.Size)))
        Dim key = L.Font.Name & "|" & size, font As Font = Nothing
        If Not fonts.TryGetValue(key, font) Then
            font = New Font(If(String.IsNullOrEmpty(L.Font.Name), "Arial", L.Font.Name), size)
            fonts(key) = font
        End If
        Dim a As Double, anchor = v.ToScreen(s.MidPoint(a))
        Dim deg = -L.Rotate * 180 / Math.PI
        If L.Alignment = TGIS_LabelAlignment.Follow AndAlso s.ShapeType = TGIS_ShapeType.Arc Then deg -= (a + v.Angle) * 180 / Math.PI
        deg = ((deg Mod 360) + 540) Mod 360 - 180
        If deg > 90 Then deg -= 180
        If deg < -90 Then deg += 180
        Dim sz = g.MeasureString(text, font), m = If(s.ShapeType = TGIS_ShapeType.Arc, 2.0F, Px(p.Marker.Size, 4) / 2 + 2)
        Dim o As PointF
        Select Case L.Position
            Case TGIS_LabelPosition.UpCenter : o = New PointF(-sz.Width / 2, -sz.Height - m)
            Case TGIS_LabelPosition.MiddleRight : o = New PointF(m, -sz.Height / 2)
            Case TGIS_LabelPosition.DownLeft : o = New PointF(-sz.Width - m, m)
            Case Else : o = New PointF(-sz.Width / 2, -sz.Height / 2)
        End Select
        Dim st = g.Save()
        g.TranslateTransform(anchor.X, anchor.Y)
        g.RotateTransform(CSng(deg))
        If L.OutlineStyle <> TGIS_PenStyle.Clear Then
            Using b As New SolidBrush(L.Color.ToColor()), pen = MakePen(L.OutlineColor, 1, L.OutlineStyle)
                g.FillRectangle(b, o.X, o.Y, sz.Width, sz.Height)
                g.DrawRectangle(pen, o.X, o.Y, sz.Width, sz.Height)
            End Using
        End If
        Using b As New SolidBrush(If(L.FontColor.ARGB = 0, Color.Black, L.FontColor.ToColor()))
            g.DrawString(text, font, b, o)
        End Using
        g.Restore(st)
    End Sub

    Friend Shared Sub Highlight(g As Graphics, v As GisView, s As TGIS_Shape, c As Color, width As Single, outlineOnly As Boolean)
        Using pen As New Pen(c, width), b As New SolidBrush(c)
            For Each part In s.Parts
                Dim pts = ScreenPart(v, part)
                If s.ShapeType = TGIS_ShapeType.Point OrElse pts.Length = 1 Then
                    For Each pt In pts
                        g.DrawEllipse(pen, pt.X - 2 * width, pt.Y - 2 * width, 4 * width, 4 * width)
                    Next
                ElseIf s.ShapeType = TGIS_ShapeType.Arc OrElse pts.Length = 2 Then
                    g.DrawLines(pen, pts)
                Else
                    If Not outlineOnly Then g.FillPolygon(b, pts)
                    g.DrawPolygon(pen, pts)
                End If
            Next
        End Using
    End Sub
End Class

Public Class TGIS_LayerAbstractList
    Private ReadOnly _list As List(Of TGIS_LayerVector)
    Friend Sub New(list As List(Of TGIS_LayerVector))
        _list = list
    End Sub
    Default Public ReadOnly Property Items(index As Integer) As TGIS_Layer
        Get
            Return _list(index)
        End Get
    End Property
End Class

Public Class TGIS_ViewerWnd
    Inherits Control

    Friend ReadOnly Layers As New List(Of TGIS_LayerVector)
    Friend ReadOnly View As New GisView
    Private _lock As Integer, _dirty As Boolean = True, _fitted As Boolean, _inPaint As Boolean, _cache As Bitmap
    Private _mode As TGIS_ViewerMode = TGIS_ViewerMode.Drag, _border As BorderStyle, _userCursor As Cursor = Cursors.Hand
    Private _down As Point?, _move As Point, _flash As TGIS_Shape, _lastW As Integer
    Private _cs As New TGIS_CSCoordinateSystem(0)

    Public Event EditorChangeEvent As EventHandler
    Public Event ZoomChangeEvent As EventHandler
    Public Event PaintExtraEvent As EventHandler(Of TGIS_RendererEventArgs)
    Friend Event LayersChanged As EventHandler

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or
                 ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
        Editor = New TGIS_Editor(Me)
        BackColor = Color.White
    End Sub

    Public ReadOnly Property Editor As TGIS_Editor
    Public Property KeepScale As Boolean
    Public Property MinZoomSize As Integer = 5
    Public Property UseRTree As Boolean
    Public Property IncrementalPaint As Boolean
    Public Property SelectionColor As Color = Color.Blue
    Public Property SelectionTransparency As Double = 30
    Public Property SelectionWidth As Double = 60
    Public Property SelectionOutlineOnly As Boolean
    Public Property RestrictedExtent As TGIS_Extent

    Public ReadOnly Property Items As TGIS_LayerAbstractList
        Get
            Return New TGIS_LayerAbstractList(Layers)
        End Get
    End Property

    Public ReadOnly Property CS As TGIS_CSCoordinateSystem
        Get
            Return _cs
        End Get
    End Property

    Public Sub SetCSByEPSG(code As Integer)
        _cs = New TGIS_CSCoordinateSystem(code)
    End Sub

    Public Property BorderStyle As BorderStyle
        Get
            Return _border
        End Get
        Set(value As BorderStyle)
            _border = value
            Invalidate()
        End Set
    End Property

    Public Property Mode As TGIS_ViewerMode
        Get
            Return _mode
        End Get
        Set(value As TGIS_ViewerMode)
            _mode = value
            Select Case value
                Case TGIS_ViewerMode.Drag : Cursor = Cursors.Hand
                Case TGIS_ViewerMode.Zoom, TGIS_ViewerMode.Edit : Cursor = Cursors.Cross
                Case TGIS_ViewerMode.UserDefined : Cursor = _userCursor
                Case Else : Cursor = Cursors.Arrow
            End Select
        End Set
    End Property

    Public Property CursorForUserDefined As Cursor
        Get
            Return _userCursor
        End Get
        Set(value As Cursor)
            _userCursor = value
            If _mode = TGIS_ViewerMode.UserDefined Then Cursor = value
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
            _fitted = True
            ViewChanged()
        End Set
    End Property

    ' The extent of all the data.
    Public ReadOnly Property Extent As TGIS_Extent
        Get
            Dim e = TGIS_Extent.Empty
            For Each l In Layers
                e = e.Union(l.Extent)
            Next
            Return e
        End Get
    End Property

    ' The part of the map on screen.
    Public Property VisibleExtent As TGIS_Extent
        Get
            SyncSize()
            Return View.Visible()
        End Get
        Set(value As TGIS_Extent)
            If value.IsEmpty Then Return
            SyncSize()
            View.Fit(value)
            _fitted = True
            ViewChanged()
        End Set
    End Property

    Public ReadOnly Property IsEmpty As Boolean
        Get
            Return Layers.Count = 0
        End Get
    End Property

    Public ReadOnly Property InPaint As Boolean
        Get
            Return _inPaint
        End Get
    End Property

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

    ' While locked the map is not repainted; Unlock repaints it.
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

    Public Sub FullExtent()
        VisibleExtent = Extent
    End Sub

    Public Sub FullExtentZoom()
        FullExtent()
    End Sub

    ' Scales the zoom by factor keeping the map point under screen (x, y) in place.
    Public Sub ZoomBy(factor As Double, x As Double, y As Double)
        If factor <= 0 OrElse Double.IsNaN(factor) Then Return
        SyncSize()
        Dim p = View.ToMap(x, y)
        View.Zoom *= factor
        Dim q = View.ToScreen(p)
        View.Cx += (q.X - x) / View.Zoom
        View.Cy -= (q.Y - y) / View.Zoom
        _fitted = True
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
            Dim s = l.Nearest(pt, prec, visibleOnly, best)
            If s IsNot Nothing Then hit = s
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
        Dim r = RestrictedExtent
        If r.XMax > r.XMin AndAlso r.YMax > r.YMin Then
            Dim c = View.Center
            View.Center = New TGIS_Point(Math.Max(r.XMin, Math.Min(r.XMax, c.X)), Math.Max(r.YMin, Math.Min(r.YMax, c.Y)))
        End If
        Redraw()
        RaiseEvent ZoomChangeEvent(Me, EventArgs.Empty)
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        If Not KeepScale AndAlso _lastW > 0 AndAlso ClientSize.Width > 0 Then View.Zoom *= ClientSize.Width / _lastW
        _lastW = ClientSize.Width
        SyncSize()
        _dirty = True
        MyBase.OnResize(e)
    End Sub

    Protected Overrides Sub OnBackColorChanged(e As EventArgs)
        Redraw()
        MyBase.OnBackColorChanged(e)
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        Focus()
        If e.Button = MouseButtons.Left Then
            Select Case _mode
                Case TGIS_ViewerMode.Drag, TGIS_ViewerMode.Zoom
                    _down = e.Location : _move = e.Location
                Case TGIS_ViewerMode.Edit
                    Editor.AddVertex(ScreenToMap(e.Location))
            End Select
        ElseIf e.Button = MouseButtons.Right AndAlso _mode = TGIS_ViewerMode.Zoom Then
            ZoomBy(0.5, e.X, e.Y)
        End If
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        If _down.HasValue Then
            _move = e.Location
            Invalidate()
        End If
        MyBase.OnMouseMove(e)
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        If _down.HasValue Then
            Dim d = _down.Value
            _down = Nothing
            If _mode = TGIS_ViewerMode.Drag Then
                View.Cx -= (e.X - d.X) / View.Zoom
                View.Cy += (e.Y - d.Y) / View.Zoom
                ViewChanged()
            ElseIf Math.Abs(e.X - d.X) <= Math.Max(3, Math.Abs(MinZoomSize)) AndAlso Math.Abs(e.Y - d.Y) <= Math.Max(3, Math.Abs(MinZoomSize)) Then
                ZoomBy(2, e.X, e.Y)
            Else
                Dim e1 = TGIS_Extent.Empty
                For Each c In {New Point(d.X, d.Y), New Point(e.X, e.Y), New Point(d.X, e.Y), New Point(e.X, d.Y)}
                    Dim p = ScreenToMap(c)
                    e1 = e1.Union(New TGIS_Extent(p.X, p.Y, p.X, p.Y))
                Next
                VisibleExtent = e1
            End If
        End If
        MyBase.OnMouseUp(e)
    End Sub

    Private Sub Render()
        SyncSize()
        If _cache Is Nothing OrElse _cache.Width <> View.W OrElse _cache.Height <> View.H Then
            If _cache IsNot Nothing Then _cache.Dispose()
            _cache = New Bitmap(View.W, View.H)
        End If
        If Not _fitted AndAlso Not Extent.IsEmpty Then
            View.Fit(Extent)
            _fitted = True
        End If
        Using g = Graphics.FromImage(_cache)
            g.Clear(BackColor)
            GisPainter.Draw(g, View, Layers, Me)
        End Using
        _dirty = False
    End Sub

    ' Paints the map lying under a child control (for transparent overlays).
    Friend Sub PaintBehind(g As Graphics, child As Control)
        If _cache Is Nothing Then g.Clear(BackColor) Else g.DrawImage(_cache, -child.Left, -child.Top)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        _inPaint = True
        Try
            If _dirty OrElse _cache Is Nothing OrElse _cache.Width <> Math.Max(1, ClientSize.Width) OrElse _cache.Height <> Math.Max(1, ClientSize.Height) Then Render()
            Dim g = e.Graphics
            If _down.HasValue AndAlso _mode = TGIS_ViewerMode.Drag Then
                g.Clear(BackColor)
                g.DrawImage(_cache, _move.X - _down.Value.X, _move.Y - _down.Value.Y)
            Else
                g.DrawImage(_cache, 0, 0)
            End If
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim cur = Editor.CurrentShape
            If cur IsNot Nothing Then
                Dim st = Editor.EditingLinesStyle
                Using pen = GisPainter.MakePen(st.PenColor, Math.Max(1, st.PenWidth), st.PenStyle), b = GisPainter.MakeBrush(st.BrushColor, st.BrushStyle)
                    For Each part In cur.Parts
                        Dim pts = GisPainter.ScreenPart(View, part)
                        If cur.ShapeType = TGIS_ShapeType.Polygon AndAlso pts.Length > 2 Then
                            If b IsNot Nothing Then g.FillPolygon(b, pts)
                            If pen IsNot Nothing Then g.DrawPolygon(pen, pts)
                        ElseIf pts.Length > 1 AndAlso pen IsNot Nothing Then
                            g.DrawLines(pen, pts)
                        End If
                        For Each pt In pts
                            g.FillRectangle(Brushes.White, pt.X - 3, pt.Y - 3, 6, 6)
                            g.DrawRectangle(Pens.Black, pt.X - 3, pt.Y - 3, 6, 6)
                        Next
                    Next
                End Using
            End If
            If _flash IsNot Nothing Then GisPainter.Highlight(g, View, _flash, Color.FromArgb(200, Color.Red), 4, False)
            If _down.HasValue AndAlso _mode = TGIS_ViewerMode.Zoom Then
                Using pen As New Pen(Color.Gray) With {.DashStyle = DashStyle.Dash}
                    g.DrawRectangle(pen, Math.Min(_down.Value.X, _move.X), Math.Min(_down.Value.Y, _move.Y), Math.Abs(_move.X - _down.Value.X), Math.Abs(_move.Y - _down.Value.Y))
                End Using
            End If
            RaiseEvent PaintExtraEvent(Me, New TGIS_RendererEventArgs())
            If TGIS_Utils.Unlicensed Then
                Using f As New Font("Arial", 7), b As New SolidBrush(Color.FromArgb(160, Color.Gray))
                    g.DrawString("TatukGIS stand-in: unlicensed", f, b, 2, ClientSize.Height - 13)
                End Using
            End If
            If _border = BorderStyle.FixedSingle Then
                g.DrawRectangle(Pens.Black, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
            ElseIf _border = BorderStyle.Fixed3D Then
                ControlPaint.DrawBorder3D(g, ClientRectangle)
            End If
        Finally
            _inPaint = False
        End Try
        MyBase.OnPaint(e)
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso _cache IsNot Nothing Then _cache.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class

Public Class TGIS_ViewerBmp
    Public Event PaintExtraEvent As EventHandler(Of TGIS_RendererEventArgs)
    Friend Sub RaisePaintExtra()
        RaiseEvent PaintExtraEvent(Me, New TGIS_RendererEventArgs())
    End Sub
End Class

Friend Module Overlay
    ' The background of a scale bar or north arrow: the map under it when transparent.
    Friend Sub PaintBack(c As Control, viewer As TGIS_ViewerWnd, transparent As Boolean, g As Graphics)
        If transparent OrElse c.BackColor.A < 255 Then
            Dim v = If(viewer, TryCast(c.Parent, TGIS_ViewerWnd))
            If v IsNot Nothing AndAlso v Is c.Parent Then v.PaintBehind(g, c) Else g.Clear(If(c.Parent Is Nothing, SystemColors.Control, c.Parent.BackColor))
        Else
            g.Clear(c.BackColor)
        End If
    End Sub

    Friend Sub Listen(c As Control, old As TGIS_ViewerWnd, viewer As TGIS_ViewerWnd, h As EventHandler)
        If old IsNot Nothing Then RemoveHandler old.ZoomChangeEvent, h
        If viewer IsNot Nothing Then AddHandler viewer.ZoomChangeEvent, h
        c.Invalidate()
    End Sub

    Friend Const Styles As ControlStyles = ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or
        ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw
End Module

' A scale bar: a round distance in four blocks of DividerColor1/2, labelled in Units.
Public Class TGIS_ControlScale
    Inherits Control
    Private _viewer As TGIS_ViewerWnd

    Public Sub New()
        SetStyle(Overlay.Styles, True)
    End Sub

    Public Property BorderStyle As BorderStyle
    Public Property DividerColor1 As Color = Color.Black
    Public Property DividerColor2 As Color = Color.White
    Public Property PrepareEvent As EventHandler
    Public Property Units As TGIS_CSUnits = New TGIS_CSUnits()
    Public Property Transparent As Boolean

    Public Property UnitsEPSG As Integer
        Get
            Return If(Units Is Nothing, 0, Units.Code)
        End Get
        Set(value As Integer)
            If value > 0 Then Units = TGIS_Utils.CSUnitsList.ByEPSG(value)
        End Set
    End Property

    Public Property GIS_Viewer As TGIS_ViewerWnd
        Get
            Return _viewer
        End Get
        Set(value As TGIS_ViewerWnd)
            Overlay.Listen(Me, _viewer, value, AddressOf ViewerChanged)
            _viewer = value
        End Set
    End Property

    Private Sub ViewerChanged(sender As Object, e As EventArgs)
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
        Overlay.PaintBack(Me, _viewer, Transparent, e.Graphics)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        If PrepareEvent IsNot Nothing Then PrepareEvent.Invoke(Me, EventArgs.Empty)
        Dim g = e.Graphics
        If _viewer IsNot Nothing AndAlso _viewer.Zoom > 0 Then
            Dim avail = Math.Max(10, Width - 12), len = avail / _viewer.Zoom, nice = 10 ^ Math.Floor(Math.Log10(len))
            For Each m In {5, 2, 1}
                If nice * m <= len Then nice *= m : Exit For
            Next
            Dim w = CSng(nice * _viewer.Zoom / 4), y = Height - 9
            For k = 0 To 3
                Using b As New SolidBrush(If(k Mod 2 = 0, DividerColor1, DividerColor2))
                    g.FillRectangle(b, 6 + k * w, y, w, 5)
                End Using
            Next
            Using pen As New Pen(ForeColor)
                g.DrawRectangle(pen, 6, y, w * 4, 5)
            End Using
            Using b As New SolidBrush(ForeColor)
                g.DrawString(If(Units, New TGIS_CSUnits()).AsLinear(nice, False), Font, b, 4, 0)
            End Using
        End If
        If BorderStyle <> BorderStyle.None Then ControlPaint.DrawBorder(g, ClientRectangle, ForeColor, ButtonBorderStyle.Solid)
        MyBase.OnPaint(e)
    End Sub
End Class

' A north arrow turned with the map; Path may name an image to draw instead of the Style.
Public Class TGIS_ControlNorthArrow
    Inherits Control
    Private _viewer As TGIS_ViewerWnd, _image As Image, _imagePath As String

    Public Sub New()
        SetStyle(Overlay.Styles, True)
    End Sub

    Public Property Color1 As Color = Color.Black
    Public Property Color2 As Color = Color.White
    Public Property Path As String
    Public Property Style As TGIS_ControlNorthArrowStyle
    Public Property Transparent As Boolean

    Public Property GIS_Viewer As TGIS_ViewerWnd
        Get
            Return _viewer
        End Get
        Set(value As TGIS_ViewerWnd)
            Overlay.Listen(Me, _viewer, value, AddressOf ViewerChanged)
            _viewer = value
        End Set
    End Property

    Private Sub ViewerChanged(sender As Object, e As EventArgs)
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
        Overlay.PaintBack(Me, _viewer, Transparent, e.Graphics)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g = e.Graphics, a = If(_viewer Is Nothing, 0, _viewer.RotationAngle)
        g.SmoothingMode = SmoothingMode.AntiAlias
        Dim th = Font.Height, r = CSng(Math.Max(4, Math.Min(Width, Height - th) / 2 - 2)), c = New PointF(Width / 2.0F, th + (Height - th) / 2.0F)
        Dim dir = Function(t As Double, l As Double) New PointF(CSng(c.X - l * Math.Sin(t)), CSng(c.Y - l * Math.Cos(t)))
        If _imagePath <> Path Then
            _imagePath = Path : _image = Nothing
            If Not String.IsNullOrEmpty(Path) AndAlso IO.File.Exists(Path) Then
                Try
                    _image = Image.FromFile(Path)
                Catch
                End Try
            End If
        End If
        If _image IsNot Nothing Then
            Dim st = g.Save()
            g.TranslateTransform(c.X, c.Y)
            g.RotateTransform(CSng(-a * 180 / Math.PI))
            g.DrawImage(_image, -r, -r, 2 * r, 2 * r)
            g.Restore(st)
        Else
            ' rays, half-width of a ray, every other ray short (Rose2)
            Dim n() = {1, 1, 2, 2, 2, 4, 8}, wid() = {0.45, 0.7, 0.3, 0.15, 0.25, 0.3, 0.3}
            Dim k = Math.Max(0, Math.Min(6, CInt(Style)))
            Using b1 As New SolidBrush(Color1), b2 As New SolidBrush(Color2), pen As New Pen(Color2)
                For i = 0 To n(k) - 1
                    Dim t = a + i * 2 * Math.PI / n(k), l = If(k = 6 AndAlso i Mod 2 = 1, r * 0.6, If(k = 2 AndAlso i = 1, r * 0.5, r))
                    Dim tip = dir(t, l), lb = dir(t + Math.PI / 2, r * wid(k)), rb = dir(t - Math.PI / 2, r * wid(k))
                    g.FillPolygon(b1, {c, tip, lb})
                    g.FillPolygon(If(k = 0, b1, b2), {c, tip, rb})
                    g.DrawPolygon(pen, {lb, tip, rb, c})
                Next
            End Using
        End If
        Using b As New SolidBrush(ForeColor)
            Dim p = dir(a, r + th / 2.0F + 1), sz = g.MeasureString("N", Font)
            g.DrawString("N", Font, b, p.X - sz.Width / 2, p.Y - sz.Height / 2)
        End Using
        MyBase.OnPaint(e)
    End Sub
End Class

Public Enum TGIS_ControlLegendMode
    Layers
End Enum

<Flags>
Public Enum TGIS_ControlLegendOption
    None = 0
End Enum

Public Class TGIS_ControlLegendDialogOptions
    Public Property VectorWizardUniqueLimit As Integer
    Public Property VectorWizardUniqueSearchLimit As Integer
End Class

' The layers as a tree: a check box per layer shows or hides it.
Public Class TGIS_ControlLegend
    Inherits TreeView
    Private _viewer As TGIS_ViewerWnd, _reverse As Boolean, _filling As Boolean

    Public Property CompactView As Boolean
    Public Property DialogOptions As TGIS_ControlLegendDialogOptions
    Public Property Mode As TGIS_ControlLegendMode
    Public Property Options As TGIS_ControlLegendOption

    Public Property ReverseOrder As Boolean
        Get
            Return _reverse
        End Get
        Set(value As Boolean)
            _reverse = value
            Fill(Me, EventArgs.Empty)
        End Set
    End Property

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

    Private Sub Fill(sender As Object, e As EventArgs)
        _filling = True
        BeginUpdate()
        Nodes.Clear()
        If _viewer IsNot Nothing Then
            Dim ls = _viewer.Layers.Where(Function(l) l.Params.Marker.ShowLegend).ToList()
            If Not _reverse Then ls.Reverse()
            For Each l In ls
                Nodes.Add(New TreeNode(If(String.IsNullOrEmpty(l.Params.Legend), l.Name, l.Params.Legend)) With {.Tag = l, .Checked = l.Params.Visible})
            Next
        End If
        EndUpdate()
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

' Lays the viewer's visible map out on a page.
Public Class TGIS_PrintManager
    Friend Sub PrintPage(viewer As TGIS_ViewerWnd, g As Graphics, bounds As Rectangle)
        Dim v As New GisView With {.W = bounds.Width, .H = bounds.Height, .Angle = viewer.View.Angle, .Rp = viewer.View.Rp,
                                   .Cx = viewer.View.Cx, .Cy = viewer.View.Cy,
                                   .Zoom = viewer.View.Zoom * Math.Min(bounds.Width / Math.Max(1, viewer.ClientSize.Width), bounds.Height / Math.Max(1, viewer.ClientSize.Height))}
        Dim st = g.Save()
        g.SetClip(bounds)
        g.TranslateTransform(bounds.X, bounds.Y)
        Using b As New SolidBrush(viewer.BackColor)
            g.FillRectangle(b, 0, 0, bounds.Width, bounds.Height)
        End Using
        GisPainter.Draw(g, v, viewer.Layers, viewer)
        g.Restore(st)
        g.DrawRectangle(Pens.Black, bounds)
    End Sub
End Class

' Shows the page in a plain window, from which it can be printed.
Public Class TGIS_ControlPrintPreviewSimple
    Inherits Control
    Public Property GIS_Viewer As TGIS_ViewerWnd
    Public Property WindowPosition As FormStartPosition = FormStartPosition.CenterScreen

    Public Sub Preview(document As PrintDocument, manager As TGIS_PrintManager)
        If GIS_Viewer Is Nothing Then Return
        If manager Is Nothing Then manager = New TGIS_PrintManager()
        Dim page As Rectangle, margins As Rectangle
        Try
            page = document.DefaultPageSettings.Bounds
            Dim m = document.DefaultPageSettings.Margins
            margins = New Rectangle(m.Left, m.Top, page.Width - m.Left - m.Right, page.Height - m.Top - m.Bottom)
        Catch ex As Exception
            page = New Rectangle(0, 0, 1169, 827) : margins = New Rectangle(50, 50, 1069, 727)
        End Try
        Dim img As New Bitmap(Math.Max(1, page.Width), Math.Max(1, page.Height))
        Using g = Graphics.FromImage(img)
            g.Clear(Color.White)
            manager.PrintPage(GIS_Viewer, g, margins)
        End Using
        Dim onPage As PrintPageEventHandler = Sub(s, e)
                                                  manager.PrintPage(GIS_Viewer, e.Graphics, e.MarginBounds)
                                                  e.HasMorePages = False
                                              End Sub
        AddHandler document.PrintPage, onPage
        Using f As New Form With {.Text = "Visualizar impressão", .StartPosition = WindowPosition, .Size = New Size(900, 700)},
              pb As New PictureBox With {.Dock = DockStyle.Fill, .Image = img, .SizeMode = PictureBoxSizeMode.Zoom, .BackColor = Color.Gray},
              bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32},
              bPrint As New Button With {.Text = "Imprimir", .AutoSize = True},
              bClose As New Button With {.Text = "Fechar", .AutoSize = True, .DialogResult = DialogResult.Cancel}
            AddHandler bPrint.Click, Sub()
                                         Try
                                             document.Print()
                                         Catch ex As Exception
                                             MessageBox.Show(ex.Message, f.Text)
                                         End Try
                                     End Sub
            bar.Controls.AddRange({bPrint, bClose})
            f.Controls.Add(pb)
            f.Controls.Add(bar)
            f.CancelButton = bClose
            f.ShowDialog(GIS_Viewer.FindForm())
        End Using
        RemoveHandler document.PrintPage, onPage
        img.Dispose()
    End Sub
End Class

End Namespace
