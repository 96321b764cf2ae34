<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.L_Nummer = New System.Windows.Forms.Label()
        Me.Nummer = New System.Windows.Forms.TextBox()
        Me.L_Linien = New System.Windows.Forms.Label()
        Me.Linien = New System.Windows.Forms.TextBox()
        Me.L_Nachschuss = New System.Windows.Forms.Label()
        Me.Nachschuss = New System.Windows.Forms.TextBox()
        Me.L_Direktdruck = New System.Windows.Forms.Label()
        Me.Direktdruck = New System.Windows.Forms.TextBox()
        Me.L_Voranzeige = New System.Windows.Forms.Label()
        Me.Voranzeige = New System.Windows.Forms.TextBox()
        Me.L_Nachanzeige = New System.Windows.Forms.Label()
        Me.Nachanzeige = New System.Windows.Forms.TextBox()
        Me.L_Linienbreite = New System.Windows.Forms.Label()
        Me.Linienbreite = New System.Windows.Forms.TextBox()
        Me.Speichern = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'L_Nummer
        '
        Me.L_Nummer.AutoSize = True
        Me.L_Nummer.Location = New System.Drawing.Point(12, 15)
        Me.L_Nummer.Name = "L_Nummer"
        Me.L_Nummer.Text = "number"
        '
        'Nummer
        '
        Me.Nummer.Location = New System.Drawing.Point(130, 12)
        Me.Nummer.Name = "Nummer"
        Me.Nummer.Size = New System.Drawing.Size(100, 20)
        Me.Nummer.TabIndex = 0
        '
        'L_Linien
        '
        Me.L_Linien.AutoSize = True
        Me.L_Linien.Location = New System.Drawing.Point(12, 43)
        Me.L_Linien.Name = "L_Linien"
        Me.L_Linien.Text = "lines shown"
        '
        'Linien
        '
        Me.Linien.Location = New System.Drawing.Point(130, 40)
        Me.Linien.Name = "Linien"
        Me.Linien.Size = New System.Drawing.Size(100, 20)
        Me.Linien.TabIndex = 1
        '
        'L_Nachschuss
        '
        Me.L_Nachschuss.AutoSize = True
        Me.L_Nachschuss.Location = New System.Drawing.Point(12, 71)
        Me.L_Nachschuss.Name = "L_Nachschuss"
        Me.L_Nachschuss.Text = "after-shot count"
        '
        'Nachschuss
        '
        Me.Nachschuss.Location = New System.Drawing.Point(130, 68)
        Me.Nachschuss.Name = "Nachschuss"
        Me.Nachschuss.Size = New System.Drawing.Size(100, 20)
        Me.Nachschuss.TabIndex = 2
        '
        'L_Direktdruck
        '
        Me.L_Direktdruck.AutoSize = True
        Me.L_Direktdruck.Location = New System.Drawing.Point(12, 99)
        Me.L_Direktdruck.Name = "L_Direktdruck"
        Me.L_Direktdruck.Text = "direct print (0/1)"
        '
        'Direktdruck
        '
        Me.Direktdruck.Location = New System.Drawing.Point(130, 96)
        Me.Direktdruck.Name = "Direktdruck"
        Me.Direktdruck.Size = New System.Drawing.Size(100, 20)
        Me.Direktdruck.TabIndex = 3
        '
        'L_Voranzeige
        '
        Me.L_Voranzeige.AutoSize = True
        Me.L_Voranzeige.Location = New System.Drawing.Point(12, 127)
        Me.L_Voranzeige.Name = "L_Voranzeige"
        Me.L_Voranzeige.Text = "pre-display"
        '
        'Voranzeige
        '
        Me.Voranzeige.Location = New System.Drawing.Point(130, 124)
        Me.Voranzeige.Name = "Voranzeige"
        Me.Voranzeige.Size = New System.Drawing.Size(100, 20)
        Me.Voranzeige.TabIndex = 4
        '
        'L_Nachanzeige
        '
        Me.L_Nachanzeige.AutoSize = True
        Me.L_Nachanzeige.Location = New System.Drawing.Point(12, 155)
        Me.L_Nachanzeige.Name = "L_Nachanzeige"
        Me.L_Nachanzeige.Text = "post-display"
        '
        'Nachanzeige
        '
        Me.Nachanzeige.Location = New System.Drawing.Point(130, 152)
        Me.Nachanzeige.Name = "Nachanzeige"
        Me.Nachanzeige.Size = New System.Drawing.Size(100, 20)
        Me.Nachanzeige.TabIndex = 5
        '
        'L_Linienbreite
        '
        Me.L_Linienbreite.AutoSize = True
        Me.L_Linienbreite.Location = New System.Drawing.Point(12, 183)
        Me.L_Linienbreite.Name = "L_Linienbreite"
        Me.L_Linienbreite.Text = "line width"
        '
        'Linienbreite
        '
        Me.Linienbreite.Location = New System.Drawing.Point(130, 180)
        Me.Linienbreite.Name = "Linienbreite"
        Me.Linienbreite.Size = New System.Drawing.Size(100, 20)
        Me.Linienbreite.TabIndex = 6
        '
        'Speichern
        '
        Me.Speichern.Location = New System.Drawing.Point(130, 212)
        Me.Speichern.Name = "Speichern"
        Me.Speichern.Size = New System.Drawing.Size(100, 30)
        Me.Speichern.TabIndex = 7
        Me.Speichern.Text = "Save"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(250, 254)
        Me.Controls.Add(Me.L_Nummer)
        Me.Controls.Add(Me.Nummer)
        Me.Controls.Add(Me.L_Linien)
        Me.Controls.Add(Me.Linien)
        Me.Controls.Add(Me.L_Nachschuss)
        Me.Controls.Add(Me.Nachschuss)
        Me.Controls.Add(Me.L_Direktdruck)
        Me.Controls.Add(Me.Direktdruck)
        Me.Controls.Add(Me.L_Voranzeige)
        Me.Controls.Add(Me.Voranzeige)
        Me.Controls.Add(Me.L_Nachanzeige)
        Me.Controls.Add(Me.Nachanzeige)
        Me.Controls.Add(Me.L_Linienbreite)
        Me.Controls.Add(Me.Linienbreite)
        Me.Controls.Add(Me.Speichern)
        Me.Name = "Form2"
        Me.Text = "config"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents L_Nummer As System.Windows.Forms.Label
    Friend WithEvents Nummer As System.Windows.Forms.TextBox
    Friend WithEvents L_Linien As System.Windows.Forms.Label
    Friend WithEvents Linien As System.Windows.Forms.TextBox
    Friend WithEvents L_Nachschuss As System.Windows.Forms.Label
    Friend WithEvents Nachschuss As System.Windows.Forms.TextBox
    Friend WithEvents L_Direktdruck As System.Windows.Forms.Label
    Friend WithEvents Direktdruck As System.Windows.Forms.TextBox
    Friend WithEvents L_Voranzeige As System.Windows.Forms.Label
    Friend WithEvents Voranzeige As System.Windows.Forms.TextBox
    Friend WithEvents L_Nachanzeige As System.Windows.Forms.Label
    Friend WithEvents Nachanzeige As System.Windows.Forms.TextBox
    Friend WithEvents L_Linienbreite As System.Windows.Forms.Label
    Friend WithEvents Linienbreite As System.Windows.Forms.TextBox
    Friend WithEvents Speichern As System.Windows.Forms.Button
End Class
