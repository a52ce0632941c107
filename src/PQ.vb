''' <summary>
''' Renders a p-q stress diagram as a new bitmap on each DrawPQ call: a dashed grid scaled in kN/m²,
''' optional green markers for a data series, a blue marker for the current stress state held in the
''' properties, and a violet limit line from cohesion and friction angle. Both axes share one
''' pixel-per-kN/m² ratio taken from the width. Two pieces of state persist between calls and so
''' depend on the call sequence: a 256-slot ring of previous marker positions drawn as a fading
''' tail, and a translucent path bitmap that collects every current point since construction. The
''' constructor must be given the same width and height that later DrawPQ calls use.
''' </summary>
Public Class PQ

    Private Const SIGMA_MAX As Integer = 800
    Private Const TAU_MAX As Integer = 600
    ''' <summary>
    ''' Fade rate for the tail: alpha = Exp(A * (255 - i)), so the oldest slot (i = 255) gets Exp(0)
    ''' = 1 and newer slots get larger values.
    ''' </summary>
    Private Const A As Double = 0.021730445275131082


    Private mC As Single = 0
    Private mPhi As Single = 0
    Private mSig1 As Single = 0
    Private mSig23 As Single = 0
    Private mU As Single = 0
    ''' <summary>
    ''' Pixel positions of earlier current-state markers, index 0 newest; slots never written yet
    ''' stay at (0, 0) and are drawn in that corner.
    ''' </summary>
    Private mTail(255) As Point


    ' Brush und Bitmap für einen einzelnen Pfad als Stack
    Private pathBitmap As Drawing.Bitmap
    ''' <summary>
    ''' Alpha 50 lets repeated hits at the same spot build up a darker trace in the path bitmap.
    ''' </summary>
    Private pathBrush As Drawing.Brush = New SolidBrush(Color.FromArgb(50, Color.LightBlue))


    ''' <summary>
    ''' Kohäsion in kN/m²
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
    ''' Innerer Reibungswinkel in Grad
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

    ''' <summary>
    ''' The path bitmap starts transparent and is never cleared, so the collected path lasts as long
    ''' as this instance.
    ''' </summary>
    Sub New(ByVal width As Integer, ByVal height As Integer)
        ' Bitmap in der Art erstellen, in der die Maler - Spuren gezeichnet werden sollen
        pathBitmap = New Bitmap(width, height)
        Using g As Graphics = Drawing.Graphics.FromImage(pathBitmap)
            g.Clear(Color.Transparent)
        End Using
    End Sub

    Public Function DrawPQ(ByVal width As Integer, ByVal height As Integer, ByVal margin As Integer, Optional ByVal data() As Data = Nothing _
    , Optional ByVal tail As Boolean = False, Optional ByVal path As Boolean = False) As Drawing.Bitmap
        ' Erzeuge in Bitmap auf dem zu zeichnen wird
        Dim bmap As New Bitmap(width, height)
        ' Greife als Grafik zu
        Using g As Drawing.Graphics = Drawing.Graphics.FromImage(bmap)

            ' One scale serves both axes, e.g. width 900 and margin 50 give 800 / 800 = 1 pixel
            ' per kN/m²; the height does not enter, so a short image can push upper tau grid lines
            ' past the frame.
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
            g.DrawString("Spannungsansatz im p - q - Diagramm", New Font("Arial", 14) _
            , Brushes.Black, width / 2, margin / 2, horStringFormat)

            g.DrawString("p = (" & Convert.ToChar(963) & Convert.ToChar(8321) & "' + " & Convert.ToChar(963) & Convert.ToChar(8322) & "') / 2  [kN/m²]", New Font("Arial", 14) _
                , Brushes.Black, width / 2, height - margin / 3, horStringFormat)
            ' This is the same StringFormat object as vertStringFormat, not a copy; setting the
            ' vertical flag here only works because the horizontal labels that use it are already
            ' drawn.
            Dim rotSringFormat As StringFormat = vertStringFormat
            rotSringFormat.FormatFlags = StringFormatFlags.DirectionVertical
            g.DrawString("q = (" & Convert.ToChar(963) & Convert.ToChar(8321) & "' - " & Convert.ToChar(963) & Convert.ToChar(8322) & "') / 2  [kN/m²]", New Font("Arial", 14) _
                , Brushes.Black, margin / 8, height / 2, rotSringFormat)

            Dim alpha As Integer


            ' Zeichne die Spuren der vorherigen Mausposition
            If tail = True Then
                Dim pen As New Pen(Color.LightBlue)

                For i = 0 To mTail.Length - 1

                    ' The Double result is narrowed to the Integer alpha.
                    alpha = Math.Exp(A * (255 - i))
                    pen.Color = Color.FromArgb(alpha, Color.LightBlue)
                    g.DrawLine(pen, mTail(i).X - 14, mTail(i).Y, mTail(i).X + 14, mTail(i).Y)
                    g.DrawLine(pen, mTail(i).X, mTail(i).Y - 14, mTail(i).X, mTail(i).Y + 14)
                    g.DrawEllipse(pen, mTail(i).X - 6, mTail(i).Y - 6, 12, 12)
                Next
            End If

            ' Shifting runs after the tail is drawn and before slot 0 is overwritten below, so the
            ' tail shows only positions from earlier calls and the oldest one is dropped.
            For i = mTail.Length - 1 To 1 Step -1
                'Kopiere die anderen Punkte auf die nächste
                mTail(i) = mTail(i - 1)
            Next

            ' Zeichne Datenpunkte im Kurvenbild ein
            If data IsNot Nothing Then
                Dim Sigma1 As Single
                Dim Sigma23 As Single
                Dim Sigma As Single
                Dim Tau As Single
                For i = 0 To data.Length - 1
                    ' Pore pressure is subtracted to get effective stresses; p is their mean and q
                    ' half their difference, e.g. Sig1 300, Sig23 100, u 50 give 250 and 50, so q
                    ' = 100 and p = 150.
                    Sigma1 = data(i).Sig1 - data(i).u
                    Sigma23 = data(i).Sig23 - data(i).u
                    Tau = (Sigma1 - Sigma23) / 2
                    Sigma = (Sigma1 + Sigma23) / 2
                    g.DrawLine(New Pen(Color.Green, 3), margin + CInt(Sigma * ratio) - 14, height - margin - CInt(Tau * ratio), margin + CInt(Sigma * ratio) + 14, height - margin - CInt(Tau * ratio))
                    g.DrawLine(New Pen(Color.Green, 3), margin + CInt(Sigma * ratio), height - margin - CInt(Tau * ratio) - 14, margin + CInt(Sigma * ratio), height - margin - CInt(Tau * ratio) + 14)
                    g.DrawEllipse(New Pen(Color.Green, 3), margin + CInt(Sigma * ratio) - 6, height - margin - CInt(Tau * ratio) - 6, 12, 12)
                Next
            End If

            ' Zeichne den aktuellen Datenpunkt 
            Dim aSigma1 As Single
            Dim aSigma23 As Single
            Dim aSigma As Single
            Dim aTau As Single
            aSigma1 = mSig1 - mU
            aSigma23 = mSig23 - mU
            aTau = (aSigma1 - aSigma23) / 2
            aSigma = (aSigma1 + aSigma23) / 2

            ' Zeichnen des Punktes auf dem Pathkanal
            Using graph As Graphics = Graphics.FromImage(pathBitmap)
                ' The point enters the path bitmap on every call, whether or not path is set, so
                ' switching path on later shows the full history.
                graph.FillEllipse(pathBrush, margin + CInt(aSigma * ratio) - 6, height - margin - CInt(aTau * ratio) - 6, 12, 12)
            End Using

            ' Den Pfadkanal hinzufügen
            If path Then
                ' Drawn after the data markers and before the blue marker, so the current point
                ' stays on top of the collected path.
                g.DrawImage(pathBitmap, 0, 0)
            End If
            ' Zeichnen des Punktes auf dem Grafikkanal
            g.DrawLine(New Pen(Color.Blue, 3), margin + CInt(aSigma * ratio) - 14, height - margin - CInt(aTau * ratio), margin + CInt(aSigma * ratio) + 14, height - margin - CInt(aTau * ratio))
            g.DrawLine(New Pen(Color.Blue, 3), margin + CInt(aSigma * ratio), height - margin - CInt(aTau * ratio) - 14, margin + CInt(aSigma * ratio), height - margin - CInt(aTau * ratio) + 14)
            g.DrawEllipse(New Pen(Color.Blue, 3), margin + CInt(aSigma * ratio) - 6, height - margin - CInt(aTau * ratio) - 6, 12, 12)


            ' Sichere die Position des letzten Punktes in die Tail - Struktur
            mTail(0).X = margin + CInt(aSigma * ratio)
            mTail(0).Y = height - margin - CInt(aTau * ratio)


            ' Zeichne die Grenzgerade
            Dim kP As Single
            ' The limit line in p-q has intercept c·cos(phi) and slope sin(phi) (the slope is used
            ' below).
            kP = mC * Math.Cos(mPhi * Math.PI / 180)

            Dim krvMC(1) As Point
            krvMC(0).X = margin
            krvMC(0).Y = height - margin - CInt(kP * ratio)
            krvMC(1).X = margin + SIGMA_MAX * ratio
            krvMC(1).Y = height - margin - CInt(Math.Sin(mPhi * Math.PI / 180) * SIGMA_MAX + kP) * ratio
            ' If the line at p = 800 would leave the frame through the top, it is cut at the top
            ' edge and the end p is solved from q = kP + p·sin(phi); e.g. c 20, phi 30, ratio 1
            ' and 400 px plot height give kP ≈ 17.3 and an end point near p = (400 - 17.3) / 0.5 ≈
            ' 765.
            If krvMC(1).Y < margin Then
                krvMC(1).Y = margin
                Dim sigMax As Single = (height - 2 * margin) / ratio
                krvMC(1).X = margin + (sigMax - kP) / Math.Sin(mPhi * Math.PI / 180) * ratio
            End If
            g.DrawLine(New Pen(Color.Violet, 3), krvMC(0), krvMC(1))

            ' The frame is drawn last so it covers grid and curve ends at the plot border.
            g.DrawRectangle(Pens.Black, margin, margin, width - 2 * margin, height - 2 * margin)
        End Using ' g geht außer Scope und wird entsorgt

        ' A fresh bitmap is returned each call, and the caller owns it.
        Return bmap

    End Function


End Class
