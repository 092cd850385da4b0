' Stand-in for Windows' WMI System Restore provider and for the runtime's GetObject, which
' needs COM. Compiled in only off Windows (see src/QRM3.vbproj), where neither exists.
' CreateRestorePoint records each point as one line in a text file, named by the environment
' variable QRM3_RESTORE_POINTS, else RestorePoints.txt beside the program. As with WMI, binding
' fails when the service can't be reached, here when the file's folder is missing, and a point
' that can't be made gives a non-zero code.

Public Module WmiStandIn

    Public Function GetObject(PathName As String) As Object
        If String.Equals(PathName, "winmgmts:\\.\root\default:Systemrestore", StringComparison.OrdinalIgnoreCase) Then
            Dim service As New SystemRestore()
            If Not IO.Directory.Exists(IO.Path.GetDirectoryName(service.RecordPath)) Then
                Throw New Runtime.InteropServices.COMException("System Restore could not be reached.", &H800706BA)
            End If
            Return service
        End If
        Return Interaction.GetObject(PathName)
    End Function
End Module

Public Class SystemRestore
    Friend ReadOnly RecordPath As String = Environment.GetEnvironmentVariable("QRM3_RESTORE_POINTS")

    Public Sub New()
        If String.IsNullOrEmpty(RecordPath) Then
            RecordPath = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RestorePoints.txt")
        End If
        RecordPath = IO.Path.GetFullPath(RecordPath)
    End Sub

    Public Function CreateRestorePoint(Description As String, RestorePointType As Integer, EventType As Integer) As Integer
        Try
            IO.File.AppendAllText(RecordPath, String.Join(vbTab, Now.ToString("s"), Description, RestorePointType, EventType) & Environment.NewLine)
        Catch ex As Exception
            Return ex.HResult
        End Try
        Return 0
    End Function
End Class
