' Stand-in for the Windows Script Runtime's Scripting.FileSystemObject (COM, not here): the
' machine's drives, with only what FilePicker uses.
Namespace Scripting
    Public Class FileSystemObject
        ''' <summary>
        ''' The drives of System.IO.DriveInfo whose root is a letter; where the system has no drive
        ''' letters, its root "/" is drive "C".
        ''' </summary>
        Public ReadOnly Property Drives() As List(Of Drive)
            Get
                Dim found As New List(Of Drive)
                For Each info As DriveInfo In DriveInfo.GetDrives()
                    If info.Name = "/" Then
                        found.Add(New Drive("C"))
                    ElseIf info.Name Like "[A-Za-z]:\" Then
                        found.Add(New Drive(info.Name.Substring(0, 1)))
                    End If
                Next
                Return found
            End Get
        End Property
    End Class

    Public Class Drive
        Public ReadOnly DriveLetter As String

        Sub New(ByVal letter As String)
            DriveLetter = letter
        End Sub
    End Class
End Namespace
