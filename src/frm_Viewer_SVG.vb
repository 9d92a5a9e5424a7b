' Renders an SVG file from the application's Svg folder into a bitmap and shows it in a picture
' box. On load the form builds a hidden WebBrowser and a PictureBox in code and points the browser
' at the file. When the document has loaded, the DocumentCompleted handler casts the browser's DOM
' document to the COM IViewObject interface declared here and has it draw into a bitmap's device
' context. The enum lists the aspect values that Draw accepts.
Imports System.Runtime.InteropServices
Public Class frm_Viewer_SVG
    <ComImportAttribute()>
    <GuidAttribute("0000010d-0000-0000-C000-000000000046")>
    <InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
    Public Interface IViewObject
        ''' <summary>
        ''' Keep the methods in this order, because an IUnknown-based COM import maps declaration
        ''' order to vtable slots; PreserveSig makes Draw return its HRESULT instead of throwing.
        ''' </summary>
        <PreserveSig()>
        Function Draw(dwDrawAspect As UInteger, lindex As Integer, pvAspect As IntPtr, ptd As IntPtr, hdcTargetDev As IntPtr, hdcDraw As IntPtr, ByRef lprcBounds As Rectangle, lprcWBounds As IntPtr,
                      pfnContinue As IntPtr, dwContinue As Integer) As Integer

        Function GetColorSet(dwDrawAspect As UInteger, lindex As Integer, pvAspect As IntPtr, ptd As IntPtr, hicTargetDev As IntPtr, <Out()> ppColorSet As IntPtr) As Integer

        Function Freeze(dwDrawAspect As UInteger, lindex As Integer, pvAspect As IntPtr, <Out()> pdwFreeze As UInteger) As Integer

        Function Unfreeze(dwFreeze As UInteger) As Integer

        Function SetAdvise(aspects As UInteger, advf As UInteger, pAdvSink As IntPtr) As Integer

        Function GetAdvise(<Out()> pAspects As UInteger, <Out()> pAdvf As UInteger, <Out()> ppAdvSink As IntPtr) As Integer
    End Interface

    Public Enum DVASPECT
        DVASPECT_CONTENT = 1
        DVASPECT_THUMBNAIL = 2
        DVASPECT_ICON = 4
        DVASPECT_DOCPRINT = 8
    End Enum

    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Assigning new instances to the WithEvents fields rewires their Handles clauses, so
        ' DocumentCompleted fires for this browser.
        Me.WebBrowser1 = New WebBrowser()
        Me.PictureBox1 = New PictureBox()

        ' 
        ' WebBrowser1
        ' 
        WebBrowser1.Location = New Point(36, 68)
        WebBrowser1.MinimumSize = New Size(20, 20)
        WebBrowser1.Name = "WebBrowser1"
        WebBrowser1.Size = New Size(500, 500)
        WebBrowser1.ScrollBarsEnabled = False
        WebBrowser1.Url = New Uri(IO.Path.Combine(My.Application.Info.DirectoryPath, "Svg", "poste.svg"))

        WebBrowser1.Visible = False
        ' 
        ' PictureBox1
        ' 
        PictureBox1.BorderStyle = BorderStyle.FixedSingle
        PictureBox1.Location = New Point(20, 20)
        PictureBox1.Name = "PictureBox1"
        PictureBox1.Size = New Size(500, 500)
        PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize
        ' 
        ' Form1
        ' 
        Controls.Add(PictureBox1)
        Controls.Add(WebBrowser1)
        Name = "Form1"
        ' 540 leaves a 20-pixel margin on each side of the 500-pixel picture box placed at
        ' (20,20).
        ClientSize = New Size(540, 540)
        CenterToScreen()

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim width As Integer = 500
        Dim height As Integer = 500
        Dim bitmap As New Bitmap(width, height)
        Dim gr = Graphics.FromImage(bitmap)
        Dim hdc As IntPtr = gr.GetHdc()
        Dim rect As New Rectangle(0, 0, width, height)

        Dim viewobj = DirectCast(WebBrowser1.Document.DomDocument, IViewObject)

        ' Aspect 1 is DVASPECT_CONTENT and lindex -1 requests the whole content. The Rectangle is
        ' marshalled as a RECT of left, top, right and bottom, so (0,0,500,500) covers the full
        ' 500 by 500 bitmap only because its origin is zero.
        viewobj.Draw(CUInt(1), -1, IntPtr.Zero, IntPtr.Zero, IntPtr.Zero, hdc, rect, IntPtr.Zero, IntPtr.Zero, 0)

        ' The DC is released before the bitmap goes to the picture box; the Graphics object cannot
        ' be used while the DC is held.
        gr.ReleaseHdc(hdc)

        PictureBox1.Image = DirectCast(bitmap, Image)
        PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage

    End Sub
End Class
