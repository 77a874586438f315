Imports System.IO
Imports System.Reflection
Imports WindowsApplication1

' Drives Form1 as the program joins it, with FPC.Root made by CreateObject from the stand-in in stubs/.
Public Class Form1Tests
    ''' <summary>
    ''' Both tests share this temp file, and each SetServers call overwrites it.
    ''' </summary>
    Private Shared ReadOnly serverFile As String = Path.Combine(Path.GetTempPath(), "fpc-servers-tests.txt")

    Private Shared Sub SetServers(ParamArray statuses As Integer())
        File.WriteAllLines(serverFile, statuses.Select(Function(status, index) "server" & index & " " & status))
        Environment.SetEnvironmentVariable("FPC_SERVERS", serverFile)
    End Sub

    Private Shared Sub Tick(form As Form1)
        ' Calls Timer's protected OnTick through reflection, so Form1's Tick handler runs at once
        ' instead of after the interval.
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.Timer1, {EventArgs.Empty})
    End Sub

    Private Shared Function VisibleStatusIcons(form As Form1) As NotifyIcon()
        Return {form.ICORed, form.ICOYellow, form.ICOGreen2, form.ICOError}.Where(Function(icon) icon.Visible).ToArray()
    End Function

    <Fact>
    Public Sub EachTickShowsTheWorstServersIconAndText()
        Using form As New Form1()
            ' Each case gives server statuses, the one icon expected and the text expected; the
            ' worst status wins, so {2, 1, 2} gives Updating and {1, 0, 1} gives Not Synched, and
            ' an unknown 7 counts as Error.
            Dim cases = {({3}, form.ICOError, "Error"), ({2}, form.ICOGreen2, "Synched"), ({0}, form.ICORed, "Not Synched"),
                         ({1}, form.ICOYellow, "Updating"), ({7}, form.ICOError, "Error"), ({3, 2}, form.ICOError, "Error"),
                         ({1, 0, 1}, form.ICORed, "Not Synched"), ({2, 1, 2}, form.ICOYellow, "Updating")}
            ' All cases run on one form in sequence, so each tick must also hide the icon the
            ' previous case showed.
            For Each c In cases
                SetServers(c.Item1)
                Tick(form)
                Assert.Equal({c.Item2}, VisibleStatusIcons(form))
                Assert.Equal(c.Item3, form.Status.Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AllIconsShareTheMenuOfAboutAndExit()
        SetServers(2)
        Using form As New Form1()
            form.Show()
            For Each icon In {form.NotifyIcon1, form.ICORed, form.ICOYellow, form.ICOGreen2, form.ICOError}
                Assert.Same(form.ContextMenuStrip1, icon.ContextMenuStrip)
            Next
            Assert.Equal({"About", "Exit"}, form.ContextMenuStrip1.Items.Cast(Of ToolStripItem)().Select(Function(item) item.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ExitEndsTheRunAndClosesTheForm()
        SetServers(2)
        Dim form As New Form1()
        Dim timedOut = False
        ' After five seconds the guard closes the form, so a broken Exit cannot hang
        ' Application.Run; timedOut then fails the test.
        Using guard As New Timer With {.Interval = 5000}
            AddHandler guard.Tick, Sub()
                                       timedOut = True
                                       form.Close()
                                   End Sub
            ' Clicks Exit only once the form is shown, inside the running message loop.
            AddHandler form.Shown, Sub() form.ExitApp.PerformClick()
            guard.Start()
            Application.Run(form)
        End Using
        Assert.False(timedOut)
        Assert.True(form.IsDisposed)
    End Sub
End Class
