' A form that centers itself, fills its address box from Module1.Internet_Link on load, and loads
' that address into a Chromium browser docked in panBrowser once shown. The constructor creates
' the browser before Load and Shown run. Each load counts toward a limit of five.
Imports System.Threading
Imports System
Imports CefSharp
Imports CefSharp.WinForms
Imports System.ComponentModel
Public Class DPD_Paketverfolgung

    Private anz_browser_aufrufe As Integer
    Private AnzTimer_Minuten As Long
    Private Paketverfolgung_Link As String

    Private WithEvents browser As ChromiumWebBrowser


    Private Sub DPD_Paketverfolgung_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Centers on the primary screen, e.g. screen width 1920 and form width 800 give Left 560.
        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2


        MyBase.CancelButton = BeendenButton
        TextBox_Paketverfolgung.Text = Module1.Internet_Link

    End Sub


    Sub Paketverfolgung_Aufrufen()

        ' Any error resets the cursor, shows it through Module1.ShowError and leaves through ENDE.
        On Error GoTo FEHLER
        Dim StrBufUeber As String
        ' Keeps the caption so it can be restored after the waiting message.
        StrBufUeber = Me.Text
        Module1.SetHourGlass(Me)

        If Len(TextBox_Paketverfolgung.Text) > 0 Then
            Me.Text = "Seite wird aufgerufen, bitte einen Moment Geduld..."
            Thread.Sleep(1000)

            ' Counts only calls with a non-empty address.
            anz_browser_aufrufe = anz_browser_aufrufe + 1

            browser.Load(TextBox_Paketverfolgung.Text)

            Me.Text = StrBufUeber
        End If

        ' The sixth call still loads the page, then closes the form, and End stops the whole
        ' process.
        If anz_browser_aufrufe > 5 Then
            MsgBox("Sitzung der Testversion ist abgelaufen (max. 5 Aufrufe)", MsgBoxStyle.Information)
            Me.Close()
            End
        End If
        Module1.ResetMouse(Me)
ENDE:
        Exit Sub
FEHLER:
        ResetMouse(Me)
        Module1.ShowError()
        Resume ENDE
    End Sub

    Private Sub BeendenButton_Click(sender As Object, e As EventArgs) Handles BeendenButton.Click

        Me.Close()

    End Sub

    Private Sub DPD_Paketverfolgung_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Paketverfolgung_Aufrufen()
    End Sub

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        Dim settings = New CefSettings()
        'Nur Cef.Initialize aufrufen, wenn noch nicht erfolgt, Instanz könnte aus anderem Grund schon da sein
        If Not Cef.IsInitialized Then
            Cef.Initialize(settings)
        End If

        ' Starts with an empty address.
        browser = New ChromiumWebBrowser("", Nothing)
        With browser
            .Dock = DockStyle.Fill
            .BringToFront()
        End With
        panBrowser.Controls.Add(browser)

        ' Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu.

    End Sub

End Class
