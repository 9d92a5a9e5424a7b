' Clicking Button1 collapses row 0 of TableLayoutPanel2 to zero percent and sets row 1 to 100
' percent, so row 1 takes all the space given to percent-sized rows.
Imports TatukGIS.NDK
Imports TatukGIS.Controls
Imports TatukGIS.Display
Imports TatukGIS.NDK.WinForms
Imports TatukGIS.RTL
Imports TatukGIS.Utils
Imports TatukGIS.RTL.IO

Partial Public Class Frm_Teste3
    Inherits System.Windows.Forms.Form

    Private Sub Frm_Teste3_Load(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Layout is suspended so the four style changes are applied together in one layout pass
        ' instead of reflowing after each assignment.
        TableLayoutPanel2.SuspendLayout()
        TableLayoutPanel2.RowStyles(1).SizeType = SizeType.Percent
        TableLayoutPanel2.RowStyles(1).Height = 100
        TableLayoutPanel2.RowStyles(0).SizeType = SizeType.Percent
        TableLayoutPanel2.RowStyles(0).Height = 0
        TableLayoutPanel2.PerformLayout()
        TableLayoutPanel2.ResumeLayout()


    End Sub
End Class
