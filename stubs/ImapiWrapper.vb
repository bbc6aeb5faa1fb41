' Stand-in for the IMAPI CD-burning wrapper and the CD recorder behind it (a device, not rebuilt
' here). Its disc is a folder: the one that the environment variable IMAPI_DISC_FOLDER names, else
' "disc" under the temp folder.
Namespace vbAccelerator.Components.ImapiWrapper
    Public Class DiscMaster
        Private ReadOnly recorders As New DiscRecorders()
        Private ReadOnly staged As New List(Of String())

        Public Event Progress(ByVal filesDone As Integer, ByVal filesTotal As Integer)

        Public ReadOnly Property DiscRecorders() As DiscRecorders
            Get
                Return recorders
            End Get
        End Property

        ''' <summary>
        ''' Stages a file for the next recording at a path on the disc ("\" or "/" between folders).
        ''' </summary>
        Public Sub AddFile(ByVal discPath As String, ByVal sourceFile As String)
            staged.Add(New String() {discPath.Replace("\"c, Path.DirectorySeparatorChar), sourceFile})
        End Sub

        ''' <summary>
        ''' Copies the staged files onto the disc, raising Progress after each; simulate writes
        ''' nothing, and without overwrite a file already on the disc fails the recording. Eject
        ''' does nothing here.
        ''' </summary>
        Public Sub RecordDisc(ByVal simulate As Boolean, ByVal ejectWhenComplete As Boolean, ByVal overwrite As Boolean)
            Dim files As String()() = staged.ToArray()
            staged.Clear()
            For i As Integer = 0 To files.Length - 1
                Dim target As String = recorders.ActiveDiscRecorder.DriveLetter & files(i)(0)
                If File.Exists(target) AndAlso Not overwrite Then Throw New IOException(target & " is already on the disc")
                If Not simulate Then
                    Directory.CreateDirectory(Path.GetDirectoryName(target))
                    File.Copy(files(i)(1), target, True)
                End If
                RaiseEvent Progress(i + 1, files.Length)
            Next
        End Sub
    End Class

    Public Class DiscRecorders
        Public ReadOnly Property ActiveDiscRecorder() As New DiscRecorder()
    End Class

    Public Class DiscRecorder
        Private ReadOnly folder As String = Environ("IMAPI_DISC_FOLDER")

        Sub New()
            If folder = "" Then folder = Path.Combine(Path.GetTempPath(), "disc")
            Directory.CreateDirectory(folder)
        End Sub

        ''' <summary>
        ''' The disc's folder with a trailing separator, so that DriveLetter &amp; "music\a.wav"
        ''' names a file on the disc.
        ''' </summary>
        Public ReadOnly Property DriveLetter() As String
            Get
                Return folder.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
            End Get
        End Property

        ''' <summary>
        ''' Empties the disc; a full erase and a quick one do the same here.
        ''' </summary>
        Public Sub EraseDisc(ByVal isFullErase As Boolean)
            For Each subfolder As String In Directory.GetDirectories(folder)
                Directory.Delete(subfolder, True)
            Next
            For Each discFile As String In Directory.GetFiles(folder)
                File.Delete(discFile)
            Next
        End Sub
    End Class
End Namespace
