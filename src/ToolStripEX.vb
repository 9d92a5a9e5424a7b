''' <summary>
''' Provides a replacement for the standard ToolStrip that takes the focus when it is clicked,
''' so the first click on an inactive window reaches the clicked item.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()>
Public Class ToolStripEx
    Inherits ToolStrip

    ''' <summary>
    ''' Constructs an instance of a <see cref="ToolStripEx"/>.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Constructs an instance of a <see cref="ToolStripEx"/> and specifies the items that are initially contained within the <see cref="ToolStripEx"/>
    ''' </summary>
    Public Sub New(ByVal ParamArray items() As ToolStripItem)
        MyBase.New(items)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' &H21 is WM_MOUSEACTIVATE; taking focus here lets the click that activates the window
        ' also reach the clicked item.
        If (m.Msg = &H21 AndAlso Me.CanFocus AndAlso Not Me.Focused) Then
            Me.Focus()
        End If
        ' Always pass the message on, so normal activation and item handling still run.
        MyBase.WndProc(m)
    End Sub
End Class
