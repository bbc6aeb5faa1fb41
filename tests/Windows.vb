Imports System.Reflection
Imports System.Threading
''' <summary>
''' Works the program's windows as a person would: answers the windows that it opens, raises the
''' events that a mouse or the keyboard would, and waits for what its threads do.
''' </summary>
Module Windows
    ''' <summary>
    ''' Runs the action; each window that opens meanwhile, or within 20 seconds after, is handed
    ''' to the next answer. A window beyond the answers is closed, and fails the test.
    ''' </summary>
    Sub Answering(ByVal action As Action, ByVal ParamArray answers As Action(Of Form)())
        Dim waiting As New Queue(Of Action(Of Form))(answers)
        Dim known As New List(Of Form)(Application.OpenForms.Cast(Of Form)().Where(Function(window) window.Visible))
        Dim unexpected As String = Nothing
        Using watch As New System.Windows.Forms.Timer()
            watch.Interval = 100
            AddHandler watch.Tick, Sub()
                                       For Each window As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           If window.Visible AndAlso Not known.Contains(window) Then
                                               known.Add(window)
                                               If waiting.Count > 0 Then
                                                   waiting.Dequeue()(window)
                                               Else
                                                   unexpected = Reply(window, "OK")
                                               End If
                                           End If
                                       Next
                                   End Sub
            watch.Start()
            action()
            WaitFor(Function() waiting.Count = 0)
            Assert.Null(unexpected)
        End Using
    End Sub

    ''' <summary>
    ''' Clicks the window's button with that text and gives back what the window said: a message
    ''' box's text, else the window's title.
    ''' </summary>
    Function Reply(ByVal window As Form, ByVal button As String) As String
        Reply = window.Text
        Dim message As FieldInfo = window.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If message IsNot Nothing Then Reply = message.GetValue(window)
        Find(Of Button)(window, Function(b) b.Text.Replace("&", "") = button).PerformClick()
    End Function

    ''' <summary>
    ''' What the message box that the action shows says, after the other answers; it is answered OK.
    ''' </summary>
    Function Said(ByVal action As Action, ByVal ParamArray before As Action(Of Form)()) As String
        Dim text As String = Nothing
        Answering(action, before.Concat({Sub(box As Form) text = Reply(box, "OK")}).ToArray())
        Return text
    End Function

    Function Texts(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text).ToArray()
    End Function

    ''' <summary>
    ''' Chooses a folder in a folder browser's window and clicks OK.
    ''' </summary>
    Sub ChooseFolder(ByVal window As Form, ByVal folder As String)
        Dim browser As FolderBrowserDialog = window.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(window)
        browser.SelectedPath = folder
        Reply(window, "OK")
    End Sub

    Function Find(Of T As Control)(ByVal parent As Control, ByVal wanted As Func(Of T, Boolean)) As T
        For Each child As Control In parent.Controls
            If TypeOf child Is T AndAlso wanted(child) Then Return child
            Dim inside As T = Find(child, wanted)
            If inside IsNot Nothing Then Return inside
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Raises a control's event through its protected On... method, as the control itself does.
    ''' </summary>
    Sub Raise(ByVal control As Control, ByVal onEvent As String, ByVal args As EventArgs)
        control.GetType().GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, New Object() {args})
    End Sub

    Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(20)
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Assert.True(condition(), "waited 20 seconds in vain")
    End Sub

    ''' <summary>
    ''' A new folder holding a.wav, b.txt, music\c.wav and music\sub\d.wav.
    ''' </summary>
    Function MakeTree() As String
        MakeTree = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(MakeTree, "music", "sub"))
        File.WriteAllText(Path.Combine(MakeTree, "a.wav"), "123456789")
        File.WriteAllText(Path.Combine(MakeTree, "b.txt"), "a longer file")
        File.WriteAllText(Path.Combine(MakeTree, "music", "c.wav"), "c")
        File.WriteAllText(Path.Combine(MakeTree, "music", "sub", "d.wav"), "dd")
    End Function
End Module
