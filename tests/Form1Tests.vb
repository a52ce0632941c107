''' <summary>
''' Adds three tests only through the form's controls, then checks that the calculate button writes
''' the fitted c and φ back into the inputs.
''' </summary>
Public Class Form1Tests

    <Fact>
    Public Sub CalculateButton_FitsFailureLineToAddedTests()
        Using window As New Form1
            ' PerformClick raises Click only on a selectable, and so visible, button, so the form
            ' is shown first.
            window.Show()
            For Each test As Single() In {New Single() {300, 100, 50}, New Single() {400, 100, 0}, New Single() {550, 150, 0}}
                window.Sigma1UpDown.Value = test(0)
                window.Sigma23UpDown.Value = test(1)
                window.PorepressureUpDown.Value = test(2)
                window.AddTestButton.PerformClick()
            Next

            window.CalculateButton.PerformClick()

            Assert.Equal(28.87, window.CohesionUpDown.Value, 2)
            ' The fit yields tan φ ≈ 0.577, which the form turns into 30° by arctangent.
            Assert.Equal(30, window.PhiUpDown.Value, 2)
        End Using
    End Sub

End Class
