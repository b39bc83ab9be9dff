<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DPD_Paketverfolgung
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
        Me.panBrowser = New System.Windows.Forms.Panel()
        Me.BeendenButton = New System.Windows.Forms.Button()
        Me.TextBox_Paketverfolgung = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'panBrowser
        '
        Me.panBrowser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panBrowser.Location = New System.Drawing.Point(12, 12)
        Me.panBrowser.Name = "panBrowser"
        Me.panBrowser.Size = New System.Drawing.Size(919, 474)
        Me.panBrowser.TabIndex = 659
        '
        'BeendenButton
        '
        Me.BeendenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BeendenButton.BackColor = System.Drawing.Color.White
        Me.BeendenButton.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BeendenButton.ForeColor = System.Drawing.Color.Firebrick
        Me.BeendenButton.Location = New System.Drawing.Point(809, 514)
        Me.BeendenButton.Name = "BeendenButton"
        Me.BeendenButton.Size = New System.Drawing.Size(100, 40)
        Me.BeendenButton.TabIndex = 661
        Me.BeendenButton.Text = "&Schliessen"
        Me.BeendenButton.UseVisualStyleBackColor = False
        '
        'TextBox_Paketverfolgung
        '
        Me.TextBox_Paketverfolgung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Paketverfolgung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Paketverfolgung.Location = New System.Drawing.Point(24, 514)
        Me.TextBox_Paketverfolgung.MaxLength = 255
        Me.TextBox_Paketverfolgung.Name = "TextBox_Paketverfolgung"
        Me.TextBox_Paketverfolgung.Size = New System.Drawing.Size(745, 22)
        Me.TextBox_Paketverfolgung.TabIndex = 700
        '
        'DPD_Paketverfolgung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(943, 596)
        Me.Controls.Add(Me.TextBox_Paketverfolgung)
        Me.Controls.Add(Me.BeendenButton)
        Me.Controls.Add(Me.panBrowser)
        Me.Name = "DPD_Paketverfolgung"
        Me.Text = "Paketverfolgung"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents panBrowser As Panel
    Friend WithEvents BeendenButton As Button
    Friend WithEvents TextBox_Paketverfolgung As TextBox
End Class
