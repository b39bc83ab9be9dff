<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AllgemeinInp
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label_Bild2 = New System.Windows.Forms.Label()
        Me.AbbrechenButton = New System.Windows.Forms.Button()
        Me.SpeichernButton = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label_Bild1 = New System.Windows.Forms.Label()
        Me.AuswButton = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(209, 105)
        Me.TextBox2.MaxLength = 255
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(669, 22)
        Me.TextBox2.TabIndex = 2
        '
        'Label_Bild2
        '
        Me.Label_Bild2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Bild2.Location = New System.Drawing.Point(30, 105)
        Me.Label_Bild2.Name = "Label_Bild2"
        Me.Label_Bild2.Size = New System.Drawing.Size(173, 23)
        Me.Label_Bild2.TabIndex = 523
        Me.Label_Bild2.Text = "Link für Paketverfolgung:"
        Me.Label_Bild2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AbbrechenButton
        '
        Me.AbbrechenButton.BackColor = System.Drawing.Color.White
        Me.AbbrechenButton.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AbbrechenButton.ForeColor = System.Drawing.Color.Firebrick
        Me.AbbrechenButton.Location = New System.Drawing.Point(761, 180)
        Me.AbbrechenButton.Name = "AbbrechenButton"
        Me.AbbrechenButton.Size = New System.Drawing.Size(100, 40)
        Me.AbbrechenButton.TabIndex = 5
        Me.AbbrechenButton.Text = "&Abbrechen"
        Me.AbbrechenButton.UseVisualStyleBackColor = False
        '
        'SpeichernButton
        '
        Me.SpeichernButton.BackColor = System.Drawing.Color.White
        Me.SpeichernButton.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpeichernButton.ForeColor = System.Drawing.Color.Firebrick
        Me.SpeichernButton.Location = New System.Drawing.Point(655, 180)
        Me.SpeichernButton.Name = "SpeichernButton"
        Me.SpeichernButton.Size = New System.Drawing.Size(100, 40)
        Me.SpeichernButton.TabIndex = 4
        Me.SpeichernButton.Text = "&Speichern"
        Me.SpeichernButton.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(209, 45)
        Me.TextBox1.MaxLength = 255
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(669, 22)
        Me.TextBox1.TabIndex = 0
        '
        'Label_Bild1
        '
        Me.Label_Bild1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Bild1.Location = New System.Drawing.Point(53, 42)
        Me.Label_Bild1.Name = "Label_Bild1"
        Me.Label_Bild1.Size = New System.Drawing.Size(150, 23)
        Me.Label_Bild1.TabIndex = 522
        Me.Label_Bild1.Text = "Pfad Archiv.mdb:"
        Me.Label_Bild1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AuswButton
        '
        Me.AuswButton.BackColor = System.Drawing.Color.White
        Me.AuswButton.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuswButton.ForeColor = System.Drawing.Color.Firebrick
        Me.AuswButton.Location = New System.Drawing.Point(896, 45)
        Me.AuswButton.Name = "AuswButton"
        Me.AuswButton.Size = New System.Drawing.Size(74, 29)
        Me.AuswButton.TabIndex = 6
        Me.AuswButton.Text = "Auswählen"
        Me.AuswButton.UseVisualStyleBackColor = False
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(209, 75)
        Me.TextBox3.MaxLength = 255
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(669, 22)
        Me.TextBox3.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(53, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 23)
        Me.Label1.TabIndex = 526
        Me.Label1.Text = "Pfad Vorblg.mdb:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Firebrick
        Me.Button1.Location = New System.Drawing.Point(896, 80)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 29)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Auswählen"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(209, 135)
        Me.TextBox4.MaxLength = 255
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(53, 22)
        Me.TextBox4.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(30, 135)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(173, 23)
        Me.Label2.TabIndex = 528
        Me.Label2.Text = "Zoom-Faktor (%):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AllgemeinInp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1012, 260)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label_Bild2)
        Me.Controls.Add(Me.AbbrechenButton)
        Me.Controls.Add(Me.SpeichernButton)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label_Bild1)
        Me.Controls.Add(Me.AuswButton)
        Me.DoubleBuffered = True
        Me.Name = "AllgemeinInp"
        Me.Text = "Einstellungen allgemein"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label_Bild2 As Label
    Friend WithEvents AbbrechenButton As Button
    Friend WithEvents SpeichernButton As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label_Bild1 As Label
    Friend WithEvents AuswButton As Button
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents Label2 As Label
End Class
