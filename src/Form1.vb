Public Class Form1

    ' Zeichenbreite und -höhe der Diagramme; Breite 900 und Rand 50 ergeben 1 Pixel je kN/m².
    Private Const DIAGRAM_WIDTH As Integer = 900
    Private Const DIAGRAM_HEIGHT As Integer = 700
    Private Const DIAGRAM_MARGIN As Integer = 50

    Private mST As New ST
    Private mPQ As New PQ(DIAGRAM_WIDTH, DIAGRAM_HEIGHT)
    ' Die Versuchsergebnisse
    Private mTests As New List(Of Data)

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Redraw()
    End Sub

    Private Sub Input_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        CohesionUpDown.ValueChanged, PhiUpDown.ValueChanged, Sigma1UpDown.ValueChanged, Sigma23UpDown.ValueChanged, _
        PorepressureUpDown.ValueChanged, CoPointCheckBox.CheckedChanged, TailCheckBox.CheckedChanged, PathCheckBox.CheckedChanged
        ' InitializeComponent meldet beim Setzen der Startwerte schon Änderungen; diese halben
        ' Zustände kämen sonst in Spur und Pfad. Gezeichnet wird erst ab Form1_Load.
        If IsHandleCreated Then Redraw()
    End Sub

    ''' <summary>
    ''' Übernimmt die Eingaben in beide Diagramme und zeichnet sie neu.
    ''' </summary>
    Private Sub Redraw()
        mST.Cohesion = CohesionUpDown.Value
        mST.Phi = PhiUpDown.Value
        mST.Sigma1 = Sigma1UpDown.Value
        mST.Sigma23 = Sigma23UpDown.Value
        mST.Porepressure = PorepressureUpDown.Value
        mPQ.Cohesion = CohesionUpDown.Value
        mPQ.Phi = PhiUpDown.Value
        mPQ.Sigma1 = Sigma1UpDown.Value
        mPQ.Sigma23 = Sigma23UpDown.Value
        mPQ.Porepressure = PorepressureUpDown.Value

        Dim tests As Data() = mTests.ToArray()
        ShowImage(MohrPictureBox, mST.DrawMohrColoumb(DIAGRAM_WIDTH, DIAGRAM_HEIGHT, DIAGRAM_MARGIN, CoPointCheckBox.Checked, tests))
        ShowImage(PQPictureBox, mPQ.DrawPQ(DIAGRAM_WIDTH, DIAGRAM_HEIGHT, DIAGRAM_MARGIN, tests, TailCheckBox.Checked, PathCheckBox.Checked))
    End Sub

    ' Das neue Bild ersetzt das alte, das hier entsorgt wird.
    Private Sub ShowImage(ByVal box As PictureBox, ByVal image As Bitmap)
        Dim oldImage As Image = box.Image
        box.Image = image
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    Private Sub AddTestButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddTestButton.Click
        mTests.Add(New Data With {.Sig1 = Sigma1UpDown.Value, .Sig23 = Sigma23UpDown.Value, .u = PorepressureUpDown.Value})
        Redraw()
    End Sub

    Private Sub ClearTestsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearTestsButton.Click
        mTests.Clear()
        Redraw()
    End Sub

    ''' <summary>
    ''' Legt die Bruchgerade durch die Versuche und übernimmt c und φ in die Eingaben.
    ''' </summary>
    Private Sub CalculateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculateButton.Click
        Try
            Dim result As Single() = mST.CalculateShearLine(mTests.Select(Function(d) d.Sig1).ToArray(), _
                mTests.Select(Function(d) d.Sig23).ToArray(), mTests.Select(Function(d) d.u).ToArray())
            CohesionUpDown.Value = result(0)
            PhiUpDown.Value = Math.Atan(result(1)) * 180 / Math.PI
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ' Ein neues PQ beginnt Spur und Pfad von vorn.
    Private Sub ResetTailButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetTailButton.Click
        mPQ = New PQ(DIAGRAM_WIDTH, DIAGRAM_HEIGHT)
        Redraw()
    End Sub

End Class
