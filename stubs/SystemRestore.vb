' Stand-in for Windows' WMI System Restore provider and for the runtime's GetObject, which
' needs COM. Compiled in only off Windows (see src/QRM3.vbproj), where neither exists.
' CreateRestorePoint records each point as one line in a text file, named by the environment
' variable QRM3_RESTORE_POINTS, else RestorePoints.txt beside the program.

Public Module WmiStandIn

    Public Function GetObject(PathName As String) As Object
        If String.Equals(PathName, "winmgmts:\\.\root\default:Systemrestore", StringComparison.OrdinalIgnoreCase) Then
            Return New SystemRestore()
        End If
        Return Interaction.GetObject(PathName)
    End Function
End Module

Public Class SystemRestore

    Public Function CreateRestorePoint(Description As String, RestorePointType As Integer, EventType As Integer) As Integer
        Dim recordPath As String = Environment.GetEnvironmentVariable("QRM3_RESTORE_POINTS")
        If String.IsNullOrEmpty(recordPath) Then
            recordPath = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RestorePoints.txt")
        End If
        IO.File.AppendAllText(recordPath, String.Join(vbTab, Now.ToString("s"), Description, RestorePointType, EventType) & Environment.NewLine)
        Return 0
    End Function
End Class
