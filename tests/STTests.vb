''' <summary>
''' Checks the shear-line fit on tests with known c and φ, its rejection of bad input, and sample
''' pixels of the Mohr–Coulomb drawing at two scales.
''' </summary>
Public Class STTests

    ' Die Versuche liegen im p-q-Diagramm auf q = 25 + 0.5·p, also c = 28.87 kN/m² und φ = 30°.
    <Fact>
    Public Sub CalculateShearLine_FitsCohesionAndFriction()
        Dim result As Single() = New ST().CalculateShearLine({300, 400, 550}, {100, 100, 150}, {50, 0, 0})

        Assert.Equal(28.87, result(0), 2)
        ' The second value is the slope tan φ, here tan 30° ≈ 0.577, not the angle.
        Assert.Equal(0.577, result(1), 3)
    End Sub

    <Fact>
    Public Sub CalculateShearLine_ThrowsForTooFewOrUnequalTests()
        Dim calc As New ST

        Assert.Throws(Of Exception)(Sub() calc.CalculateShearLine({300, 400}, {100, 100}, {50, 0}))
        Assert.Throws(Of Exception)(Sub() calc.CalculateShearLine({300, 400, 550}, {100, 100}, {50, 0, 0}))
    End Sub

    <Fact>
    Public Sub DrawMohrColoumb_DrawsCircleFailureLineAndTests()
        Dim calc As New ST With {.Cohesion = 10, .Phi = 30, .Sigma1 = 300, .Sigma23 = 100, .Porepressure = 50}

        Using bmap As Bitmap = calc.DrawMohrColoumb(900, 700, 50, False, {New Data With {.Sig1 = 600, .Sig23 = 200, .u = 0}})
            ' Effective stresses 250 and 50 give centre 150 and radius 100, so the circle's top
            ' lies at (200, 550) with the σ-axis at y = 650.
            Assert.Equal(Color.Blue.ToArgb(), bmap.GetPixel(200, 550).ToArgb())
            ' At σ = 300, τ = 10 + 300·tan 30° ≈ 183, so y = 650 − 183 = 467.
            Assert.Equal(Color.Red.ToArgb(), bmap.GetPixel(350, 467).ToArgb())
            Assert.Equal(Color.Green.ToArgb(), bmap.GetPixel(450, 450).ToArgb())
        End Using

        ' Bei 0.5 Pixel je kN/m² beginnt die Gerade mit c = 100 bei 50 Pixeln über der σ-Achse.
        calc.Cohesion = 100
        Using bmap As Bitmap = calc.DrawMohrColoumb(500, 400, 50, False)
            ' At x = 260, σ = 420 and τ ≈ 342, which is 171 pixels, so y = 350 − 171 = 179.
            Assert.Equal(Color.Red.ToArgb(), bmap.GetPixel(260, 179).ToArgb())
        End Using
    End Sub

End Class
