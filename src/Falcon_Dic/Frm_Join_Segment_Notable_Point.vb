Namespace Global.Falcon_Dic

    Public Class Frm_Join_Segment_Notable_Point
        Inherits System.Windows.Forms.Form

        Public Sub New(p1 As List(Of Falcon_Dic.Clas_Gis_Point))
        End Sub
    End Class

End Namespace
