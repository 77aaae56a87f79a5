Imports System.Drawing.Drawing2D
Imports System.Math

Partial Module Modul_graficos

    Sub dibuja_brujulaNorte()
        Dim color_invertido As Color
        Dim brush As SolidBrush
        Dim x, y As Double
        Dim giroSigno As Single
        Dim ro, t As Integer
        Dim r_punta As Integer

        ' Only a pure black background gets white; any other colour gets black.
        If oProyecto.color_fondo = Color.Black.ToArgb Then
            color_invertido = Color.White
        Else
            color_invertido = Color.Black
        End If

        x = Form1.ventaplan.Width - 45
        y = 45

        ro = 18
        t = 10
        r_punta = 10

        'dibujar el norte
        ' el norte lo dibujamos rotándolo
        giroSigno = -(angulogiroRad * 180) / PI
        ' Degrees with the sign flipped: PI/2 rad gives -90.
        If giroSigno >= 360 Then giroSigno = giroSigno - 360
        ' Appended translate, rotate, translate turns the compass about its centre (x, y), after
        ' any transform g already holds.
        g.TranslateTransform(CSng(-x), CSng(-y), MatrixOrder.Append)
        g.RotateTransform(giroSigno, System.Drawing.Drawing2D.MatrixOrder.Append)

        g.TranslateTransform(CSng(x), CSng(y), MatrixOrder.Append)


        ' pinta una flecha (circulo y triangulo relleno) para el norte
        pinta_circulo3(g, x, y, ro * 0.75, 1, 1, color_invertido, 255)

        brush = New SolidBrush(color_invertido)

        ' pinta la punta de la flecha
        pinta_recta3(g, x, y - ro - 4, x - r_punta, y + ro, 1, 3, color_invertido, 255)
        pinta_recta3(g, x, y - ro - 4, x + r_punta, y + ro, 1, 3, color_invertido, 255)
        pinta_recta3(g, x - r_punta, y + ro, x + r_punta, y + ro, 1, 3, color_invertido, 255)

        ' pinta una N para indicar el Norte
        nuevoDrawRotatedText(g, "Arial", t, brush, "N", x - t * 0.7, y - ro - 20, 0)
        brush.Dispose()


        ' Restablece la matriz de coordenadas
        g.TranslateTransform(CSng(-x), CSng(-y), MatrixOrder.Append)
        ' The same steps with the negated angle cancel the rotation, so later drawing on g is not
        ' turned.
        g.RotateTransform(-giroSigno, System.Drawing.Drawing2D.MatrixOrder.Append)
        g.TranslateTransform(CSng(x), CSng(y), MatrixOrder.Append)
    End Sub

End Module
