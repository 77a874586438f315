' Runs a status monitor: each Timer1 tick calls TrackSync, which hides the form, refreshes the
' distribution status of each server in the array from the FPC.Root COM object, and shows the icon
' and label text for the worst state found. Form1_Load gives the tray icon and the four status
' icons one shared context menu, whose items exit the application or show an about box. The COM
' root and its array are fetched once, when the form is constructed, and reused on every tick.
Imports System
Imports System.Threading
Imports System.Security
Imports System.Runtime.InteropServices

Public Class Form1
    Inherits System.Windows.Forms.Form

    'Win32 API declarations...
Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Long, ByVal hWndInsertAfter As Long, ByVal X As Long, ByVal Y As Long, ByVal cx As Long, ByVal cy As Long, ByVal wFlags As Long) As Long

    'API function constants...
Public Const HWND_TOPMOST As Integer = -1
Public Const HWND_NOTOPMOST As Integer = -2
Public Const SWP_NOMOVE As Integer = &H2
Public Const SWP_NOSIZE As Integer = &H1

    Public Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sharing one menu keeps the Exit and About items reachable from whichever status icon is
        ' visible.
        NotifyIcon1.ContextMenuStrip = ContextMenuStrip1
        ICORed.ContextMenuStrip = ContextMenuStrip1
        ICOGreen2.ContextMenuStrip = ContextMenuStrip1
        ICOError.ContextMenuStrip = ContextMenuStrip1
        ICOYellow.ContextMenuStrip = ContextMenuStrip1
    End Sub

    ''' <summary>
    ''' Pending messages are pumped first so the UI can repaint before the calling thread blocks for
    ''' one second.
    ''' </summary>
    Private Sub WaitaSec()
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(1000)
    End Sub

    Dim oRoot As Object = CreateObject("FPC.Root")
    Dim cArray As Object = oRoot.GetContainingArray
    Private Sub TrackSync()
        Me.Hide()
        Me.Visible = False
        Dim oDistStatus As Object
        Dim oDist As Object
        Dim oServer As Object
        Dim oStatus As Object
        Dim nRank As Integer
        ' Starts below every rank, so the first server always sets the display.
        Dim nWorst As Integer = -1
        ' The icons and label show the worst server's state: an error, then not synched, then
        ' updating, then synched; a server in a better state leaves them as they are.
        For Each oServer In cArray.Servers
            oDistStatus = oServer.DistributionStatus
            oDistStatus.refresh()
            oStatus = oDistStatus.status
            ' Maps each status to a severity rank: synched 0, updating 1, not synched 2, anything
            ' else 3. For example, statuses 2, 0, 1 give ranks 0, 2, 1, so the display ends on Not
            ' Synched.
            nRank = If(oStatus = 2, 0, If(oStatus = 1, 1, If(oStatus = 0, 2, 3)))
            ' Equal ranks still pass and rewrite the same state. With no servers the loop never
            ' runs, and the icons and label keep their previous state.
            If nRank < nWorst Then Continue For
            nWorst = nRank

            If oStatus = 0 Then
                oDist = "Not Synched"
                ICORed.Visible = True
                ICOGreen2.Visible = False
                ICOError.Visible = False
                ICOYellow.Visible = False
            ElseIf oStatus = 1 Then  'updating
                oDist = "Updating"
                ICORed.Visible = False
                ICOGreen2.Visible = False
                ICOError.Visible = False
                ICOYellow.Visible = True
            ElseIf oStatus = 2 Then  'synched
                oDist = "Synched"
                ICORed.Visible = False
                ICOGreen2.Visible = True
                ICOError.Visible = False
                ICOYellow.Visible = False
            ElseIf oStatus = 3 Then
                oDist = "Error"
                ICORed.Visible = False
                ICOGreen2.Visible = False
                ICOError.Visible = True
                ICOYellow.Visible = False
            Else
                oDist = "Error"
                ICORed.Visible = False
                ICOGreen2.Visible = False
                ICOError.Visible = True
                ICOYellow.Visible = False
            End If
            Status.Text = oDist
        Next
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TrackSync()
    End Sub

    Private Sub ExitApp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitApp.Click
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub About_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles About.Click
        MsgBox("TMG Status Notification by Jordan Mills (C) 2012")
    End Sub
End Class
