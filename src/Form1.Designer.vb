<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents CohesionLabel As System.Windows.Forms.Label
    Friend WithEvents CohesionUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents PhiLabel As System.Windows.Forms.Label
    Friend WithEvents PhiUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Sigma1Label As System.Windows.Forms.Label
    Friend WithEvents Sigma1UpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Sigma23Label As System.Windows.Forms.Label
    Friend WithEvents Sigma23UpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents PorepressureLabel As System.Windows.Forms.Label
    Friend WithEvents PorepressureUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents CoPointCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TailCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PathCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AddTestButton As System.Windows.Forms.Button
    Friend WithEvents ClearTestsButton As System.Windows.Forms.Button
    Friend WithEvents CalculateButton As System.Windows.Forms.Button
    Friend WithEvents ResetTailButton As System.Windows.Forms.Button
    Friend WithEvents DiagramTabControl As System.Windows.Forms.TabControl
    Friend WithEvents MohrTabPage As System.Windows.Forms.TabPage
    Friend WithEvents MohrPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PQTabPage As System.Windows.Forms.TabPage
    Friend WithEvents PQPictureBox As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CohesionLabel = New System.Windows.Forms.Label()
        Me.CohesionUpDown = New System.Windows.Forms.NumericUpDown()
        Me.PhiLabel = New System.Windows.Forms.Label()
        Me.PhiUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Sigma1Label = New System.Windows.Forms.Label()
        Me.Sigma1UpDown = New System.Windows.Forms.NumericUpDown()
        Me.Sigma23Label = New System.Windows.Forms.Label()
        Me.Sigma23UpDown = New System.Windows.Forms.NumericUpDown()
        Me.PorepressureLabel = New System.Windows.Forms.Label()
        Me.PorepressureUpDown = New System.Windows.Forms.NumericUpDown()
        Me.CoPointCheckBox = New System.Windows.Forms.CheckBox()
        Me.TailCheckBox = New System.Windows.Forms.CheckBox()
        Me.PathCheckBox = New System.Windows.Forms.CheckBox()
        Me.AddTestButton = New System.Windows.Forms.Button()
        Me.ClearTestsButton = New System.Windows.Forms.Button()
        Me.CalculateButton = New System.Windows.Forms.Button()
        Me.ResetTailButton = New System.Windows.Forms.Button()
        Me.DiagramTabControl = New System.Windows.Forms.TabControl()
        Me.MohrTabPage = New System.Windows.Forms.TabPage()
        Me.MohrPictureBox = New System.Windows.Forms.PictureBox()
        Me.PQTabPage = New System.Windows.Forms.TabPage()
        Me.PQPictureBox = New System.Windows.Forms.PictureBox()
        CType(Me.CohesionUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PhiUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sigma1UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sigma23UpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PorepressureUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DiagramTabControl.SuspendLayout()
        Me.MohrTabPage.SuspendLayout()
        Me.PQTabPage.SuspendLayout()
        CType(Me.MohrPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PQPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CohesionLabel
        '
        Me.CohesionLabel.AutoSize = True
        Me.CohesionLabel.Location = New System.Drawing.Point(12, 12)
        Me.CohesionLabel.Name = "CohesionLabel"
        Me.CohesionLabel.TabIndex = 0
        Me.CohesionLabel.Text = "Kohäsion c [kN/m²]"
        '
        'CohesionUpDown
        '
        Me.CohesionUpDown.DecimalPlaces = 2
        Me.CohesionUpDown.Location = New System.Drawing.Point(12, 32)
        Me.CohesionUpDown.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.CohesionUpDown.Name = "CohesionUpDown"
        Me.CohesionUpDown.Size = New System.Drawing.Size(200, 20)
        Me.CohesionUpDown.TabIndex = 1
        Me.CohesionUpDown.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'PhiLabel
        '
        Me.PhiLabel.AutoSize = True
        Me.PhiLabel.Location = New System.Drawing.Point(12, 64)
        Me.PhiLabel.Name = "PhiLabel"
        Me.PhiLabel.TabIndex = 2
        Me.PhiLabel.Text = "Reibungswinkel φ [°]"
        '
        'PhiUpDown
        '
        Me.PhiUpDown.DecimalPlaces = 2
        Me.PhiUpDown.Location = New System.Drawing.Point(12, 84)
        Me.PhiUpDown.Maximum = New Decimal(New Integer() {89, 0, 0, 0})
        Me.PhiUpDown.Name = "PhiUpDown"
        Me.PhiUpDown.Size = New System.Drawing.Size(200, 20)
        Me.PhiUpDown.TabIndex = 3
        Me.PhiUpDown.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Sigma1Label
        '
        Me.Sigma1Label.AutoSize = True
        Me.Sigma1Label.Location = New System.Drawing.Point(12, 116)
        Me.Sigma1Label.Name = "Sigma1Label"
        Me.Sigma1Label.TabIndex = 4
        Me.Sigma1Label.Text = "σ1 [kN/m²]"
        '
        'Sigma1UpDown
        '
        Me.Sigma1UpDown.DecimalPlaces = 2
        Me.Sigma1UpDown.Location = New System.Drawing.Point(12, 136)
        Me.Sigma1UpDown.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.Sigma1UpDown.Name = "Sigma1UpDown"
        Me.Sigma1UpDown.Size = New System.Drawing.Size(200, 20)
        Me.Sigma1UpDown.TabIndex = 5
        Me.Sigma1UpDown.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'Sigma23Label
        '
        Me.Sigma23Label.AutoSize = True
        Me.Sigma23Label.Location = New System.Drawing.Point(12, 168)
        Me.Sigma23Label.Name = "Sigma23Label"
        Me.Sigma23Label.TabIndex = 6
        Me.Sigma23Label.Text = "σ2/3 [kN/m²]"
        '
        'Sigma23UpDown
        '
        Me.Sigma23UpDown.DecimalPlaces = 2
        Me.Sigma23UpDown.Location = New System.Drawing.Point(12, 188)
        Me.Sigma23UpDown.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.Sigma23UpDown.Name = "Sigma23UpDown"
        Me.Sigma23UpDown.Size = New System.Drawing.Size(200, 20)
        Me.Sigma23UpDown.TabIndex = 7
        Me.Sigma23UpDown.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'PorepressureLabel
        '
        Me.PorepressureLabel.AutoSize = True
        Me.PorepressureLabel.Location = New System.Drawing.Point(12, 220)
        Me.PorepressureLabel.Name = "PorepressureLabel"
        Me.PorepressureLabel.TabIndex = 8
        Me.PorepressureLabel.Text = "Porenwasserdruck u [kN/m²]"
        '
        'PorepressureUpDown
        '
        Me.PorepressureUpDown.DecimalPlaces = 2
        Me.PorepressureUpDown.Location = New System.Drawing.Point(12, 240)
        Me.PorepressureUpDown.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.PorepressureUpDown.Name = "PorepressureUpDown"
        Me.PorepressureUpDown.Size = New System.Drawing.Size(200, 20)
        Me.PorepressureUpDown.TabIndex = 9
        Me.PorepressureUpDown.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'CoPointCheckBox
        '
        Me.CoPointCheckBox.AutoSize = True
        Me.CoPointCheckBox.Location = New System.Drawing.Point(12, 280)
        Me.CoPointCheckBox.Name = "CoPointCheckBox"
        Me.CoPointCheckBox.TabIndex = 10
        Me.CoPointCheckBox.Text = "Kopfpunkt (p, q)"
        Me.CoPointCheckBox.UseVisualStyleBackColor = True
        '
        'TailCheckBox
        '
        Me.TailCheckBox.AutoSize = True
        Me.TailCheckBox.Location = New System.Drawing.Point(12, 306)
        Me.TailCheckBox.Name = "TailCheckBox"
        Me.TailCheckBox.TabIndex = 11
        Me.TailCheckBox.Text = "Spur"
        Me.TailCheckBox.UseVisualStyleBackColor = True
        '
        'PathCheckBox
        '
        Me.PathCheckBox.AutoSize = True
        Me.PathCheckBox.Location = New System.Drawing.Point(12, 332)
        Me.PathCheckBox.Name = "PathCheckBox"
        Me.PathCheckBox.TabIndex = 12
        Me.PathCheckBox.Text = "Pfad"
        Me.PathCheckBox.UseVisualStyleBackColor = True
        '
        'AddTestButton
        '
        Me.AddTestButton.Location = New System.Drawing.Point(12, 372)
        Me.AddTestButton.Name = "AddTestButton"
        Me.AddTestButton.Size = New System.Drawing.Size(200, 28)
        Me.AddTestButton.TabIndex = 13
        Me.AddTestButton.Text = "Versuch hinzufügen"
        Me.AddTestButton.UseVisualStyleBackColor = True
        '
        'ClearTestsButton
        '
        Me.ClearTestsButton.Location = New System.Drawing.Point(12, 408)
        Me.ClearTestsButton.Name = "ClearTestsButton"
        Me.ClearTestsButton.Size = New System.Drawing.Size(200, 28)
        Me.ClearTestsButton.TabIndex = 14
        Me.ClearTestsButton.Text = "Versuche löschen"
        Me.ClearTestsButton.UseVisualStyleBackColor = True
        '
        'CalculateButton
        '
        Me.CalculateButton.Location = New System.Drawing.Point(12, 444)
        Me.CalculateButton.Name = "CalculateButton"
        Me.CalculateButton.Size = New System.Drawing.Size(200, 28)
        Me.CalculateButton.TabIndex = 15
        Me.CalculateButton.Text = "Bruchgerade berechnen"
        Me.CalculateButton.UseVisualStyleBackColor = True
        '
        'ResetTailButton
        '
        Me.ResetTailButton.Location = New System.Drawing.Point(12, 480)
        Me.ResetTailButton.Name = "ResetTailButton"
        Me.ResetTailButton.Size = New System.Drawing.Size(200, 28)
        Me.ResetTailButton.TabIndex = 16
        Me.ResetTailButton.Text = "Spur zurücksetzen"
        Me.ResetTailButton.UseVisualStyleBackColor = True
        '
        'DiagramTabControl
        '
        Me.DiagramTabControl.Controls.Add(Me.MohrTabPage)
        Me.DiagramTabControl.Controls.Add(Me.PQTabPage)
        Me.DiagramTabControl.Location = New System.Drawing.Point(230, 12)
        Me.DiagramTabControl.Name = "DiagramTabControl"
        Me.DiagramTabControl.SelectedIndex = 0
        Me.DiagramTabControl.Size = New System.Drawing.Size(916, 734)
        Me.DiagramTabControl.TabIndex = 17
        '
        'MohrTabPage
        '
        Me.MohrTabPage.Controls.Add(Me.MohrPictureBox)
        Me.MohrTabPage.Location = New System.Drawing.Point(4, 22)
        Me.MohrTabPage.Name = "MohrTabPage"
        Me.MohrTabPage.Size = New System.Drawing.Size(908, 708)
        Me.MohrTabPage.Text = "Mohr-Coulomb"
        '
        'MohrPictureBox
        '
        Me.MohrPictureBox.Location = New System.Drawing.Point(3, 3)
        Me.MohrPictureBox.Name = "MohrPictureBox"
        Me.MohrPictureBox.Size = New System.Drawing.Size(900, 700)
        Me.MohrPictureBox.TabStop = False
        '
        'PQTabPage
        '
        Me.PQTabPage.Controls.Add(Me.PQPictureBox)
        Me.PQTabPage.Location = New System.Drawing.Point(4, 22)
        Me.PQTabPage.Name = "PQTabPage"
        Me.PQTabPage.Size = New System.Drawing.Size(908, 708)
        Me.PQTabPage.Text = "p-q-Diagramm"
        '
        'PQPictureBox
        '
        Me.PQPictureBox.Location = New System.Drawing.Point(3, 3)
        Me.PQPictureBox.Name = "PQPictureBox"
        Me.PQPictureBox.Size = New System.Drawing.Size(900, 700)
        Me.PQPictureBox.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1158, 758)
        Me.Controls.Add(Me.DiagramTabControl)
        Me.Controls.Add(Me.ResetTailButton)
        Me.Controls.Add(Me.CalculateButton)
        Me.Controls.Add(Me.ClearTestsButton)
        Me.Controls.Add(Me.AddTestButton)
        Me.Controls.Add(Me.PathCheckBox)
        Me.Controls.Add(Me.TailCheckBox)
        Me.Controls.Add(Me.CoPointCheckBox)
        Me.Controls.Add(Me.PorepressureUpDown)
        Me.Controls.Add(Me.PorepressureLabel)
        Me.Controls.Add(Me.Sigma23UpDown)
        Me.Controls.Add(Me.Sigma23Label)
        Me.Controls.Add(Me.Sigma1UpDown)
        Me.Controls.Add(Me.Sigma1Label)
        Me.Controls.Add(Me.PhiUpDown)
        Me.Controls.Add(Me.PhiLabel)
        Me.Controls.Add(Me.CohesionUpDown)
        Me.Controls.Add(Me.CohesionLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Coulomb-Mohrsche Bruchbedingung"
        CType(Me.CohesionUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PhiUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sigma1UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sigma23UpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PorepressureUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DiagramTabControl.ResumeLayout(False)
        Me.MohrTabPage.ResumeLayout(False)
        Me.PQTabPage.ResumeLayout(False)
        CType(Me.MohrPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PQPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
