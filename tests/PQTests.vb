Public Class PQTests

    <Fact>
    Public Sub DrawPQ_DrawsPointAndFailureLine()
        Dim diagram As New PQ(900, 700) With {.Cohesion = 10, .Phi = 30, .Sigma1 = 300, .Sigma23 = 100, .Porepressure = 50}

        Using bmap As Bitmap = diagram.DrawPQ(900, 700, 50)
            Assert.Equal(Color.Blue.ToArgb(), bmap.GetPixel(200, 550).ToArgb())
            Assert.Equal(Color.Violet.ToArgb(), bmap.GetPixel(350, 491).ToArgb())
        End Using

        ' Bei 0.5 Pixel je kN/m² beginnt die Gerade mit c·cos φ = 86.6 bei 43 Pixeln über der p-Achse.
        diagram.Cohesion = 100
        Using bmap As Bitmap = diagram.DrawPQ(500, 400, 50)
            Assert.Equal(Color.Violet.ToArgb(), bmap.GetPixel(260, 201).ToArgb())
        End Using
    End Sub

    ' Der Punkt (150, 100) des ersten Aufrufs bleibt beim zweiten als Spur bei (200, 550) stehen.
    <Fact>
    Public Sub DrawPQ_TailShowsEarlierPoint()
        Dim diagram As New PQ(900, 700) With {.Cohesion = 10, .Phi = 30, .Sigma1 = 300, .Sigma23 = 100, .Porepressure = 50}
        diagram.DrawPQ(900, 700, 50, Nothing, True).Dispose()
        diagram.Sigma1 = 500

        Using bmap As Bitmap = diagram.DrawPQ(900, 700, 50, Nothing, True)
            Assert.Equal(Color.LightBlue.ToArgb(), bmap.GetPixel(200, 540).ToArgb())
        End Using
    End Sub

End Class
