' Stand-in for the Windows Script Host's WScript.Shell COM object: only Popup, which the program calls.
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")>
Public Class WScriptShell
    ''' <summary>Shows text in a window titled title, which closes itself after secondsToWait seconds.</summary>
    Public Sub Popup(text As String, secondsToWait As Integer, title As String)
        Using window As New Form With {.Text = title, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .StartPosition = FormStartPosition.CenterScreen}
            window.Controls.Add(New Label With {.Text = text, .AutoSize = True, .Padding = New Padding(20)})
            Using closer As New Timer With {.Interval = secondsToWait * 1000}
                AddHandler closer.Tick, Sub() window.Close()
                closer.Start()
                window.ShowDialog()
            End Using
        End Using
    End Sub
End Class
