Partial Class DPD_WebForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents TextBox_Paketverfolgung As TextBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents panBrowser As Panel
    Friend WithEvents Paketscheinnumern_Label As Label
    Friend WithEvents Paketscheinnummern_ComboBox As ComboBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Combo_Mandant As ComboBox
    Friend WithEvents Label_Mandant As Label
    Friend WithEvents List2 As ListBox
    Friend WithEvents Ort_TextBox As TextBox
    Friend WithEvents Rechnungsnummer_Label As Label
    Friend WithEvents Rechnungsnummer_Textbox As TextBox
    Friend WithEvents vonDatum_TextBox As TextBox
    Friend WithEvents bisDatum_TextBox As TextBox
    Friend WithEvents Listennummer_TextBox As TextBox
    Friend WithEvents vonDatum_Label As Label
    Friend WithEvents bisDatum_Label As Label
    Friend WithEvents Listennummer_Label As Label
    Friend WithEvents Beispiel_Label1 As Label
    Friend WithEvents Seek_TextBox As TextBox
    Friend WithEvents Lieferscheinnumer_Label As Label
    Friend WithEvents Seek_ComboBox As ComboBox
    Friend WithEvents Land_Label As Label
    Friend WithEvents Lieferscheinnummer_Textbox As TextBox
    Friend WithEvents Plz_Textbox As TextBox
    Friend WithEvents Land_TextBox As TextBox
    Friend WithEvents Paketscheinnummer_TextBox As TextBox
    Friend WithEvents Paketscheinnummer_Label As Label
    Friend WithEvents Such_Button3 As Button
    Friend WithEvents Such_Button2 As Button
    Friend WithEvents Such_Button1 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Paket_Info_Label As Label
    Friend WithEvents Empfängeradresse_Label As Label
    Friend WithEvents Mandant_PictureBox As PictureBox
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents AnfangswerteToolStripMenuItem As ToolStripMenuItem
End Class
