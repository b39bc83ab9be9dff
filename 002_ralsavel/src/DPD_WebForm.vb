' Partial WinForms form class holding the form's disposal logic, its designer-declared controls
' (menu items, group box, button, timer, labels, panels), and private fields for counters, a zoom
' factor, a link string and a LifeSpanHandler.
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Runtime.Remoting.Lifetime

Imports CefSharp
Imports CefSharp.WinForms
Imports CefSharp.Core

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class DPD_WebForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs even if disposing the component
        ' container throws.
        Try
            ' The container is disposed only on an explicit Dispose (disposing True), and is
            ' skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents DatengridToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SpaltenbreitenSpeichernToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DateiFürSpaltenbreitenLöschenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProgrammBeendenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Zoom_Label As Label

    ''' <summary>
    ''' Class-level Dim declares Private fields, which start at zero or Nothing until assigned.
    ''' </summary>
    Dim ActivIndex As Integer
    Dim auflisten_flag As Integer
    Dim anz_browser_aufrufe As Integer
    Dim AnzTimer_Minuten As Long
    Dim zoom_faktor As Double
    Dim Paketverfolgung_Link As String
    Dim life As LifeSpanHandler

End Class
