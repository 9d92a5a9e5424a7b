' A test form whose handlers run small experiments. One button grows the istr_linha string array
' by one numbered entry per click. Another converts a fixed SIRGAS2000 UTM easting and northing
' into latitude and longitude in degrees and writes them to txt_Lat and txt_Lon. A third lets the
' user pick a colour for TextBox2. The last passes the table tipo_barramento and column sigla to
' the Falcon_Dic lookups and shows each result in a message box.
Imports Falcon_Dic

Partial Public Class frm_Teste
    Inherits System.Windows.Forms.Form

    Private Sub frm_Teste_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btn_Ultimo_Bound_Click(sender As Object, e As EventArgs) Handles btn_Ultimo_Bound.Click


        ' Both branches append the same way. On the first click istr_linha is Nothing, so it
        ' becomes a one-element array and the message shows 0, its upper bound. Later clicks only
        ' append.
        If IsNothing(istr_linha) = False Then
            istr_linha = Adiciona_Linha(istr_linha, TextBox1.Text)
        Else
            istr_linha = Adiciona_Linha(istr_linha, TextBox1.Text)

            MsgBox(UBound(istr_linha))

        End If


    End Sub

    ''' <summary>
    ''' Returns pLinha with one more element holding pTexto, a space and the new index. For example,
    ''' ("a 0", "a 1") plus "a" gives ("a 0", "a 1", "a 2"), and Nothing plus "a" gives ("a 0").
    ''' </summary>
    Private Function Adiciona_Linha(ByVal pLinha() As String, ByVal pTexto As String) As String()
        Dim lstr_linha(0) As String
        lstr_linha(0) = ""
        Dim i As Integer = 0

        If IsNothing(pLinha) = False Then
            i = UBound(pLinha) + 1
            lstr_linha = pLinha
            ' ReDim Preserve allocates a new array and copies the old elements, so the caller's
            ' array keeps its length until the returned array is assigned.
            ReDim Preserve lstr_linha(i)
            lstr_linha(i) = pTexto & " " & i
        Else

            lstr_linha(i) = pTexto & " " & i

        End If

        Return lstr_linha

    End Function

    Private Sub Calcula_Utm_Geo_SIRGAS2000()
        Dim a As Double
        Dim e As Double
        Dim f As Double
        Dim Phi As Double
        Dim Lam As Double
        Dim esferoide As Double
        Dim hemisferio As String
        Dim zona As Integer
        Dim meridiano_central As Integer
        Dim pi As Double
        Dim k0 As Double
        Dim e1 As Double
        Dim m1 As Double
        Dim mu1 As Double
        Dim e2 As Double
        Dim e3 As Double
        Dim C1 As Double
        Dim T1 As Double
        Dim R1 As Double
        Dim N1 As Double
        Dim D As Double
        Dim D2 As Double
        Dim D4 As Double
        Dim D6 As Double
        Dim latitude As Double
        Dim longitude As Double
        Dim fuso(0 To 30) As Long

        ' GRS80 ellipsoid constants: the semi-major axis in metres and a flattening of about
        ' 1/298.257.
        a = 6378137 'Semi Eixo Maior
        f = 0.00335281068 'Achatamento
        Phi = 0
        Lam = 0
        esferoide = 0

        ' Entry z holds 183 - 6z, the central meridian of zone z in degrees west. For example,
        ' fuso(22) = 51, matching meridiano_central.
        fuso(11) = 117
        fuso(12) = 111
        fuso(13) = 105
        fuso(14) = 99
        fuso(15) = 93
        fuso(16) = 87
        fuso(17) = 81
        fuso(18) = 75
        fuso(19) = 69
        fuso(20) = 63
        fuso(21) = 57
        fuso(22) = 51
        fuso(23) = 45
        fuso(24) = 39
        fuso(25) = 33
        fuso(26) = 27
        fuso(27) = 21
        fuso(28) = 15
        fuso(29) = 9
        fuso(30) = 3

        ' Despite the names, these start as the UTM easting (X) and northing (Y) in metres.
        longitude = 664620.458 + 0 'Calculando X (c/ o Erro)
        latitude = 6842965.682 + 0 'Calculando Y (c/ o Erro)

        zona = 22
        hemisferio = "sul" 'Norte ou Sul
        meridiano_central = 51 'Meridiano Central
        pi = System.Math.PI

        If hemisferio = "norte" Then
            latitude = latitude + 10000000
        End If

        k0 = 0.9996

        ' This is the eccentricity squared (about 0.00669), and e1 is the second eccentricity
        ' squared.
        e = 2 * f - f ^ 2 'Calcula a Excentricidade
        e1 = e / (1 - e)
        ' m1 is the e1 of the footpoint-latitude series, and T1, R1 and C1 are its 2nd, 3rd and
        ' 4th powers.
        m1 = (1 - Math.Sqrt(1 - e)) / (1 + Math.Sqrt(1 - e))
        e2 = e * e
        e3 = e2 * e
        T1 = m1 * m1
        R1 = m1 * T1
        C1 = R1 * m1
        ' N1 is the meridian arc length, mu1 the rectifying latitude, and D6 the footpoint
        ' latitude in radians.
        N1 = (latitude - 10000000) / k0
        mu1 = N1 / (a * (1 - e / 4 - 3 * e2 / 64 - 5 * e3 / 256))
        D = (3 * m1 / 2 - 27 * R1 / 32) * Math.Sin(2 * mu1)
        D2 = (21 * T1 / 16 - 55 * C1 / 32) * Math.Sin(4 * mu1)
        D4 = (151 * R1 / 96) * Math.Sin(6 * mu1)
        D6 = mu1 + D + D2 + D4

        Dim C2 As Double
        Dim T2 As Double
        Dim R2 As Double
        Dim N2 As Double
        Dim M2 As Double

        C2 = e1 * System.Math.Pow(System.Math.Cos(D6), 2)
        T2 = (System.Math.Pow(System.Math.Tan(D6), 2))
        ' R2 is the prime-vertical radius of curvature and M2 the meridian radius, both at the
        ' footpoint latitude.
        R2 = a / (Math.Sqrt(1 - e * (System.Math.Pow(System.Math.Sin(D6), 2))))
        N2 = (System.Math.Pow((1 - e * System.Math.Sin(D6) * System.Math.Sin(D6)), 3))
        M2 = (a * (1 - e)) / (Math.Sqrt(N2))
        ' D is the distance from the 500,000 m false easting, scaled to radians of arc.
        D = (longitude - 500000) / (R2 * k0)
        D2 = (5 + 3 * T2 + 10 * C2 - 4 * C2 * C2 - 9 * e1) * (D * D * D * D / 24)
        D4 = (61 + 90 * T2 + 298 * C2 + 45 * T2 * T2 - 252 * e1 - 3 * C2 * C2) * (System.Math.Pow(D, 6) / 720)

        Dim D7 As Double

        D7 = D - (1 + 2 * T2 + C2) * (D * D * D / 6)

        Dim D8 As Double

        D8 = (5 - 2 * C2 + 28 * T2 - 3 * C2 * C2 + 8 * e1 + 24 * T2 * T2) * (System.Math.Pow(D, 5) / 120)

        ' The series gives the latitude in radians, shown in degrees like the longitude. Its terms
        ' alternate in sign, D² / 2 - D⁴ / 24 + D⁶ / 720, with D2 and D4 already carrying their
        ' factorial divisors.
        latitude = (D6 - (R2 * Math.Tan(D6) / M2) * ((D * D / 2) - D2 + D4)) * 180 / pi

        ' The central meridian is negated, so zone 22 yields -51 plus the series offset, giving a
        ' west longitude.
        longitude = -meridiano_central + ((D7 + D8) / System.Math.Cos(D6)) * 180 / pi
        txt_Lat.Text = latitude
        txt_Lon.Text = longitude

        'Latitute é Linha e Longitude é Coluna.
    End Sub
    Private Sub btn_Calcula_Utm_To_Geo_Click(sender As Object, e As EventArgs) Handles btn_Calcula_Utm_To_Geo.Click

        Calcula_Utm_Geo_SIRGAS2000()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' The colour is applied only when the dialog is confirmed with OK.
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextBox2.BackColor = ColorDialog1.Color
        End If

    End Sub


    Private Sub btn_Teste_Classe_3_Click(sender As Object, e As EventArgs) Handles btn_Teste_Classe_3.Click

        MsgBox(Get_Data_Type("tipo_barramento", "sigla", ""))

        Dim a As Integer = 0
        Dim b As String = ""
        Dim c As String = ""
        Dim d As Integer = 0
        Dim e1 As Integer = 0
        Dim f As String = ""

        ' The six locals are passed in, then shown in one message, one per line.
        Get_Structure_Table("tipo_barramento", "sigla", a, b, c, d, e1, f, "")


        MsgBox(a & vbNewLine & b & vbNewLine & c & vbNewLine & d & vbNewLine & e1 & vbNewLine & f)

        MsgBox(Get_Table_Comment("tipo_barramento", ""))

    End Sub

End Class
