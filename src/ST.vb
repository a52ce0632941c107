''' <summary>
''' Draws Mohr circles of effective stress against the straight failure line τ = c + σ·tan φ, and
''' fits such a line to test results.
''' </summary>
Public Class ST

    Private Const SIGMA_MAX As Integer = 800
    Private Const TAU_MAX As Integer = 600

    Private mC As Single = 0
    Private mPhi As Single = 0
    Private mSig1 As Single = 0
    Private mSig23 As Single = 0
    Private mU As Single = 0


    ''' <summary>
    ''' Kohäsion in kN/m² ( = c * cos(phi) )
    ''' </summary>
    Public Property Cohesion() As Single
        Get
            Return mC
        End Get
        Set(ByVal value As Single)
            mC = value
        End Set
    End Property

    ''' <summary>
    ''' Inner Reibungswinkel in Grand
    ''' </summary>
    Public Property Phi() As Single
        Get
            Return mPhi
        End Get
        Set(ByVal value As Single)
            mPhi = value
        End Set
    End Property

    ''' <summary>
    ''' Hauptspannung (groß) in kN/m²
    ''' </summary>
    Public Property Sigma1() As Single
        Get
            Return mSig1
        End Get
        Set(ByVal value As Single)
            mSig1 = value
        End Set
    End Property

    ''' <summary>
    ''' Hauptspannungskomponente (klein) in kN/m²
    ''' </summary>
    Public Property Sigma23() As Single
        Get
            Return mSig23
        End Get
        Set(ByVal value As Single)
            mSig23 = value
        End Set
    End Property

    ''' <summary>
    ''' Porenwasserdruck in kN/m²
    ''' </summary>
    Public Property Porepressure() As Single
        Get
            Return mU
        End Get
        Set(ByVal value As Single)
            mU = value
        End Set
    End Property

    Sub New()

    End Sub

    Public Function DrawMohrColoumb(ByVal width As Integer, ByVal height As Integer, ByVal margin As Integer, _
        ByVal coPoint As Boolean, Optional ByVal data() As Data = Nothing) As Drawing.Bitmap

        ' Erzeuge in Bitmap auf dem zu zeichnen wird
        Dim bmap As New Bitmap(width, height)
        ' Greife als Grafik zu
        Using g As Drawing.Graphics = Drawing.Graphics.FromImage(bmap)

            ' The same scale on both axes keeps the circles round. Width 900 and margin 50 give 1
            ' pixel per kN/m².
            Dim ratio As Double = (width - 2 * margin) / SIGMA_MAX
            ' Dashpen für das Hintergrundgitter
            Dim dpen As Pen = New Pen(Color.LightGray, 1)
            dpen.DashPattern = New Single() {4, 2, 4, 2}
            ' Stringformate für die Bezeichnung der Skalenwerte 
            Dim horStringFormat As StringFormat = New StringFormat
            Dim vertStringFormat As StringFormat = New StringFormat
            horStringFormat.Alignment = StringAlignment.Center
            vertStringFormat.Alignment = StringAlignment.Center
            horStringFormat.LineAlignment = StringAlignment.Center
            vertStringFormat.LineAlignment = StringAlignment.Near

            ' Erzeuge ein Hintergrundgitter und Skaliere das in sigma oder tau 
            g.Clear(Color.White)
            Dim i As Integer
            For i = 0 To SIGMA_MAX Step 100
                ' in horizontal - Richtung
                g.DrawLine(dpen, margin + CInt(ratio * i), margin, margin + CInt(ratio * i), height - margin)
                g.DrawLine(Pens.Black, margin + CInt(ratio * i), height - margin - 10, margin + CInt(ratio * i), height - margin + 10)
                g.DrawString(i.ToString, New Font("Arial", 14) _
                , Brushes.Black, margin + CInt(ratio * i), height - margin + 30, vertStringFormat)
            Next
            For i = 0 To TAU_MAX Step 100
                ' in vertikal - Richtung
                g.DrawLine(dpen, margin, height - margin - CInt(ratio * i), width - margin, height - margin - CInt(ratio * i))
                g.DrawLine(Pens.Black, margin - 10, height - margin - CInt(ratio * i), margin + 10, height - margin - CInt(ratio * i))
                g.DrawString(i.ToString, New Font("Arial", 14) _
                , Brushes.Black, margin - 40, height - margin - CInt(i * ratio), horStringFormat)
            Next
            g.DrawString("Spannungsansatz nach MOHR - COULOMB", New Font("Arial", 14) _
            , Brushes.Black, width / 2, margin / 2, horStringFormat)

            g.DrawString("Effektive Hauptspannung " & Convert.ToChar(963) & "' [kN/m²]", New Font("Arial", 14) _
                , Brushes.Black, width / 2, height - margin / 3, horStringFormat)
            ' This is the same object as vertStringFormat, so the vertical flag carries over to it
            ' after the axis numbers are drawn.
            Dim rotSringFormat As StringFormat = vertStringFormat
            rotSringFormat.FormatFlags = StringFormatFlags.DirectionVertical
            g.DrawString("Scherspannung " & Convert.ToChar(964) & " [kN/m²]", New Font("Arial", 14) _
                , Brushes.Black, margin / 8, height / 2, rotSringFormat)

            ' Zeichne Datenpunkte im Kurvenbild ein und erzeuge damit das Spannungsangebot
            Dim arc As Rectangle
            Dim Sigma1 As Single
            Dim Sigma23 As Single
            Dim Tau As Single
            If data IsNot Nothing Then
                For i = 0 To data.Length - 1
                    Sigma1 = data(i).Sig1 - data(i).u
                    Sigma23 = data(i).Sig23 - data(i).u
                    Tau = (Sigma1 - Sigma23) / 2
                    ' Bounding box of the circle: the left edge is at σ3', the top is τ above the
                    ' axis, and each side is 2τ. σ1' 250 and σ3' 50 give τ 100, a circle from 50
                    ' to 250 that peaks at 100.
                    arc = New Rectangle(margin + Math.Floor(Sigma23 * ratio), height - margin - Math.Floor(Tau * ratio) _
                        , Math.Floor(2 * Tau * ratio), Math.Floor(2 * Tau * ratio))
                    ' DrawPie throws on a zero width or height, so circles with σ1' ≤ σ3', or
                    ' smaller than a pixel, are skipped. A start angle of 0 with a sweep of -180
                    ' draws only the upper half.
                    If arc.Width > 0 And arc.Height > 0 Then
                        g.DrawPie(New Pen(Color.Green, 3), arc, 0, -180)
                    End If

                Next
            End If

            ' Zeichne diagramm vom letzten Datenpunkt 
            Dim aSigma1 As Single
            Dim aSigma23 As Single
            Dim aSigma As Single
            Dim aTau As Single
            aSigma1 = mSig1 - mU
            aSigma23 = mSig23 - mU
            aTau = (aSigma1 - aSigma23) / 2

            arc = New Rectangle(margin + Math.Floor(aSigma23 * ratio), height - margin - Math.Floor(aTau * ratio) _
                        , Math.Floor(2 * aTau * ratio), Math.Floor(2 * aTau * ratio))

            If arc.Width > 0 And arc.Height > 0 Then
                g.DrawPie(New Pen(Color.Blue, 3), arc, 0, -180)
            End If

            ' Marks the top of the circle (p, q), the same point the p-q diagram shows for this
            ' state.
            If coPoint Then
                aSigma1 = mSig1 - mU
                aSigma23 = mSig23 - mU
                aTau = (aSigma1 - aSigma23) / 2
                aSigma = (aSigma1 + aSigma23) / 2
                g.DrawLine(New Pen(Color.Blue, 1), margin + CInt(aSigma * ratio) - 10, height - margin - CInt(aTau * ratio), margin + CInt(aSigma * ratio) + 10, height - margin - CInt(aTau * ratio))
                g.DrawLine(New Pen(Color.Blue, 1), margin + CInt(aSigma * ratio), height - margin - CInt(aTau * ratio) - 10, margin + CInt(aSigma * ratio), height - margin - CInt(aTau * ratio) + 10)
                g.DrawEllipse(New Pen(Color.Blue, 3), margin + CInt(aSigma * ratio) - 6, height - margin - CInt(aTau * ratio) - 6, 12, 12)
            End If

            ' Zeichne die Grenzgerade
            Dim krvMC(1) As Point
            krvMC(0).X = margin
            krvMC(0).Y = height - margin - CInt(mC * ratio)
            krvMC(1).X = margin + SIGMA_MAX * ratio
            ' Line τ = c + σ·tan φ from σ = 0 to SIGMA_MAX. A c of 10 and a φ of 30° give a slope
            ' of 0.577.
            krvMC(1).Y = height - margin - CInt(Math.Tan(mPhi * Math.PI / 180) * SIGMA_MAX + mC) * ratio
            ' If the line would pass above the frame, its end is moved to the top edge at σ =
            ' (sigMax - c) / tan φ.
            If krvMC(1).Y < margin Then
                krvMC(1).Y = margin
                Dim sigMax As Single = (height - 2 * margin) / ratio
                krvMC(1).X = margin + (sigMax - mC) / Math.Tan(mPhi * Math.PI / 180) * ratio
            End If
            g.DrawLine(New Pen(Color.Red, 3), krvMC(0), krvMC(1))

            g.DrawRectangle(Pens.Black, margin, margin, width - 2 * margin, height - 2 * margin)
        End Using ' g geht außer Scope und wird entsorgt

        Return bmap

    End Function

    ''' <summary>
    ''' Funktion berechnet die Lage der aktuellen Spannungsgeraden und sendet die ermittelten Parameter als Array zurück. 
    ''' </summary>
    ''' <param name="sig1">Langfristige Hauptspannung in kN</param>
    ''' <param name="sig23">Kurzfristige Hauptspannungskomponente</param>
    ''' <param name="u">Porenwasserdruck in kN</param>
    Public Function CalculateShearLine(ByVal sig1() As Single, ByVal sig23() As Single, ByVal u() As Single) As Single()

        ' Needs at least three tests in arrays of equal length, and throws before any work
        ' otherwise.
        If Not (sig1.Length = sig23.Length And sig1.Length = u.Length) OrElse sig1.Length < 3 Then
            Throw New Exception("Arrays  müssen die gleiche Länge besitzen und midestens 3 Elemente enthalten!")
        End If
        ' Mittelpunkt der Kurve
        Dim count As Integer = sig1.Length
        Dim tau(count - 1) As Double
        Dim sig(count - 1) As Double

        For i As Integer = 0 To count - 1
            ' sig is the circle center p and tau the radius q. Sig1 300, Sig23 100 and u 50 give
            ' 150 and 100.
            sig(i) = (sig1(i) - u(i) + (sig23(i) - u(i))) / 2
            tau(i) = (sig1(i) - u(i) - (sig23(i) - u(i))) / 2
        Next

        ' Löse die Gleichung tau = m1 * sig + m0 durch Aufstellen der Normalengleichung
        Dim m As Integer = 1 ' Grad der Ausgleichsfunktion
        ' Row 0 holds p and row 1 holds ones (p^0), so the two coefficients are the slope and the
        ' offset.
        Dim A(m, count - 1) As Double   ' Spaltenvektoren entsprechen den jeweiligen Beobachtungen
        ' Column 0 holds q, and column 1 stays zero.
        Dim Y(count - 1, 1) As Double   ' Spaltenvektor entspricht dem jeweiligen Zustand
        For k = 0 To m
            For i = 0 To count - 1
                A(k, i) = sig(i) ^ (m - k)
            Next
        Next
        For i = 0 To count - 1
            Y(i, 0) = tau(i)
            Y(i, 1) = 0
        Next

        Dim resultVektor As Double(,) = Matrix.MatrixMultiplication(Matrix.MatrixMultiplication(Matrix.invers(Matrix.MatrixMultiplication(Matrix.TransposeMatrix(A), A)), Matrix.TransposeMatrix(A)), Matrix.TransposeMatrix(Y))
        ' m1 is a ratio of two entries of the result. A zero entry (0,0) gives infinity or NaN in
        ' Double arithmetic rather than an exception. m1 is then used as the point on the σ axis
        ' where the line starts.
        Dim m1 As Double = -resultVektor(0, 1) / resultVektor(0, 0)

        ' Die Parameter der Kurve (Winkel und Kreisradius)
        Dim r As Double
        ' From here on, only the first test is used.
        r = (sig(0) - m1) / 2
        ' (c, e) is where the first circle (center p0, radius q0) crosses the circle whose
        ' diameter runs from m1 to p0. That makes the line from (m1, 0) through (c, e) tangent to
        ' the first circle. For p0 150, q0 100 and m1 -50, this gives r 100, aPart 50, c 100 and e
        ' 86.60.
        Dim aPart As Double = tau(0) * tau(0) / (2 * r)
        Dim c As Double = sig(0) - aPart
        ' If aPart exceeds tau(0), the argument of the root is negative and e becomes NaN.
        Dim e As Double = Math.Sqrt(tau(0) * tau(0) - (c - sig(0)) ^ 2)
        ' Slope and offset of that tangent: 86.60 / 150 = 0.577 and 86.60 - 0.577·100 = 28.87.
        ' They are returned as {offset, slope}.
        Dim tanPhi As Double = e / (c - m1)
        Dim m0 As Double = e - tanPhi * c

        Return {m0, tanPhi}

    End Function

End Class
