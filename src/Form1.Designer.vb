<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LabelA = New System.Windows.Forms.Label()
        Me.TextA = New System.Windows.Forms.TextBox()
        Me.LabelB = New System.Windows.Forms.Label()
        Me.TextB = New System.Windows.Forms.TextBox()
        Me.LabelC = New System.Windows.Forms.Label()
        Me.TextC = New System.Windows.Forms.TextBox()
        Me.ComboOperation = New System.Windows.Forms.ComboBox()
        Me.ButtonEquals = New System.Windows.Forms.Button()
        Me.TextResult = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'LabelA
        '
        Me.LabelA.AutoSize = True
        Me.LabelA.Location = New System.Drawing.Point(12, 15)
        Me.LabelA.Name = "LabelA"
        Me.LabelA.Size = New System.Drawing.Size(14, 13)
        Me.LabelA.TabIndex = 0
        Me.LabelA.Text = "A"
        '
        'TextA
        '
        Me.TextA.Location = New System.Drawing.Point(40, 12)
        Me.TextA.Name = "TextA"
        Me.TextA.Size = New System.Drawing.Size(400, 20)
        Me.TextA.TabIndex = 1
        '
        'LabelB
        '
        Me.LabelB.AutoSize = True
        Me.LabelB.Location = New System.Drawing.Point(12, 41)
        Me.LabelB.Name = "LabelB"
        Me.LabelB.Size = New System.Drawing.Size(14, 13)
        Me.LabelB.TabIndex = 2
        Me.LabelB.Text = "B"
        '
        'TextB
        '
        Me.TextB.Location = New System.Drawing.Point(40, 38)
        Me.TextB.Name = "TextB"
        Me.TextB.Size = New System.Drawing.Size(400, 20)
        Me.TextB.TabIndex = 3
        '
        'LabelC
        '
        Me.LabelC.AutoSize = True
        Me.LabelC.Location = New System.Drawing.Point(12, 67)
        Me.LabelC.Name = "LabelC"
        Me.LabelC.Size = New System.Drawing.Size(14, 13)
        Me.LabelC.TabIndex = 4
        Me.LabelC.Text = "C"
        '
        'TextC
        '
        Me.TextC.Location = New System.Drawing.Point(40, 64)
        Me.TextC.Name = "TextC"
        Me.TextC.Size = New System.Drawing.Size(400, 20)
        Me.TextC.TabIndex = 5
        '
        'ComboOperation
        '
        Me.ComboOperation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboOperation.Items.AddRange(New Object() {"A + B", "A - B", "A * B", "A / B", "A ^ B", "A!", "Square root of A",
            "A mod B", "A ^ B mod C", "A + 1", "A - 1", "A > B", "A << B", "A >> B", "A XOR B", "A AND B", "A OR B", "NOT A",
            "gcd(A, B)", "lcm(A, B)", "Apothem (side A, C sides)", "Polygon area (side A, C sides)",
            "Pyramid total area (side A, height B, C sides)", "sin A", "cos A", "tan A", "A degrees to radians",
            "A radians to degrees", "SHA-256 of A", "SHA-384 of A", "SHA-512 of A", "Encrypt A", "Decrypt A"})
        Me.ComboOperation.Location = New System.Drawing.Point(40, 90)
        Me.ComboOperation.Name = "ComboOperation"
        Me.ComboOperation.Size = New System.Drawing.Size(340, 21)
        Me.ComboOperation.TabIndex = 6
        '
        'ButtonEquals
        '
        Me.ButtonEquals.Location = New System.Drawing.Point(390, 89)
        Me.ButtonEquals.Name = "ButtonEquals"
        Me.ButtonEquals.Size = New System.Drawing.Size(50, 23)
        Me.ButtonEquals.TabIndex = 7
        Me.ButtonEquals.Text = "="
        Me.ButtonEquals.UseVisualStyleBackColor = True
        '
        'TextResult
        '
        Me.TextResult.Location = New System.Drawing.Point(12, 120)
        Me.TextResult.Multiline = True
        Me.TextResult.Name = "TextResult"
        Me.TextResult.ReadOnly = True
        Me.TextResult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextResult.Size = New System.Drawing.Size(428, 150)
        Me.TextResult.TabIndex = 8
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 282)
        Me.Controls.Add(Me.LabelA)
        Me.Controls.Add(Me.TextA)
        Me.Controls.Add(Me.LabelB)
        Me.Controls.Add(Me.TextB)
        Me.Controls.Add(Me.LabelC)
        Me.Controls.Add(Me.TextC)
        Me.Controls.Add(Me.ComboOperation)
        Me.Controls.Add(Me.ButtonEquals)
        Me.Controls.Add(Me.TextResult)
        Me.Name = "Form1"
        Me.Text = "Poly Calcul Pro"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelA As System.Windows.Forms.Label
    Friend WithEvents TextA As System.Windows.Forms.TextBox
    Friend WithEvents LabelB As System.Windows.Forms.Label
    Friend WithEvents TextB As System.Windows.Forms.TextBox
    Friend WithEvents LabelC As System.Windows.Forms.Label
    Friend WithEvents TextC As System.Windows.Forms.TextBox
    Friend WithEvents ComboOperation As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonEquals As System.Windows.Forms.Button
    Friend WithEvents TextResult As System.Windows.Forms.TextBox
End Class
