' Stand-in for FPC.Root, the administration root object of a TMG or UAG server, with only the members
' the program calls. The array's servers are the lines of the text file that the environment variable
' FPC_SERVERS names, one server a line: its name, then its distribution status (0 not synched,
' 1 updating, 2 synched, 3 error).
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("FPC.Root")>
Public Class FpcRoot
    Public Function GetContainingArray() As FpcArray
        Return New FpcArray()
    End Function
End Class

Public Class FpcArray
    Public ReadOnly Property Servers As List(Of FpcServer)
        Get
            Dim result As New List(Of FpcServer)
            Dim lines = ReadServerLines()
            For index = 0 To lines.Length - 1
                result.Add(New FpcServer(index, lines(index)))
            Next
            Return result
        End Get
    End Property

    Friend Shared Function ReadServerLines() As String()
        Return Array.FindAll(File.ReadAllLines(Environment.GetEnvironmentVariable("FPC_SERVERS")), Function(line) line.Trim() <> "")
    End Function
End Class

Public Class FpcServer
    Public ReadOnly Property DistributionStatus As FpcDistributionStatus

    Friend Sub New(index As Integer, line As String)
        DistributionStatus = New FpcDistributionStatus(index, line)
    End Sub
End Class

Public Class FpcDistributionStatus
    Private ReadOnly index As Integer
    Public Property Status As Integer

    Friend Sub New(index As Integer, line As String)
        Me.index = index
        ReadStatus(line)
    End Sub

    ''' <summary>Reads this server's status from the server file again.</summary>
    Public Sub Refresh()
        ReadStatus(FpcArray.ReadServerLines()(index))
    End Sub

    Private Sub ReadStatus(line As String)
        Dim fields = line.Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
        Status = Integer.Parse(fields(fields.Length - 1))
    End Sub
End Class
