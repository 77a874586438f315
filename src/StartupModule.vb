' Exits unless the FPC InstallLocation registry value is set, shows a self-closing popup, then
' runs Form1 until the application exits.
Imports Microsoft.Win32.Registry

Module StartupModule
    Sub main()
        Dim WshShell As Object   'declare a variable
        Dim reg As Object
        reg = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\FPC", "InstallLocation", Nothing)
        ' Len(Nothing) is 0, so a missing value stops the program just as an empty one does.
        If (Len(reg) = 0) Then
            MsgBox("Please run this program only on a TMG or UAG server only!")
            End
        End If
        WshShell = CreateObject("wscript.shell")
        WshShell.popup("Please wait, Initializing (15 seconds)", 4, "Initializing")

        System.Windows.Forms.Application.Run(Form1)

    End Sub

End Module
