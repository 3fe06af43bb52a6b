' Drives the real windows as a user does: pumps the message loop with a bounded wait, and answers
' the modal window (the file dialog or a message box) that an action opens.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Ui
    Const BoundMilliseconds As Integer = 10000

    ' The upload window that Form1 reaches through its default instance.
    ReadOnly Property Upload As IntHexUp.Form_upload
        Get
            Return IntHexUp.My.MyProject.Forms.Form_upload
        End Get
    End Property

    ' Opens a new main window beside a new upload window.
    Function ShowMain() As IntHexUp.Form1
        IntHexUp.My.MyProject.Forms.Form_upload = Nothing
        Dim main As New IntHexUp.Form1()
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    Function ConnectMain() As IntHexUp.Form1
        Dim main = ShowMain()
        main.btnconnect.PerformClick()
        Assert.True(main.SerialPort1.IsOpen)
        Return main
    End Function

    ' Catches what the port stand-in's board prints on standard output from now on, a line ending
    ' with LF.
    Function CatchBoard() As IO.StringWriter
        CatchBoard = New IO.StringWriter() With {.NewLine = vbLf}
        Console.SetOut(CatchBoard)
    End Function

    ' Pumps events until done() holds or the bound runs out, and returns done(). A message box that
    ' opens meanwhile is closed and fails the test.
    Function WaitFor(ByVal done As Func(Of Boolean)) As Boolean
        Dim clock = Diagnostics.Stopwatch.StartNew()
        Assert.Null(Answer(Sub()
                               Do Until done() OrElse clock.ElapsedMilliseconds > BoundMilliseconds
                                   Application.DoEvents()
                                   Threading.Thread.Sleep(1)
                               Loop
                           End Sub))
        Return done()
    End Function

    ' Runs action and confirms each modal window that opens meanwhile with its accept button.
    ' Returns the first message box's text, "" for another window, or Nothing when none opened.
    Function Answer(ByVal action As Action) As String
        Dim message As String = Nothing
        Dim watcher As New Timer With {.Interval = 100}
        AddHandler watcher.Tick,
            Sub()
                Dim modal = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                If modal Is Nothing Then Return
                Dim text = modal.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If message Is Nothing Then message = If(text Is Nothing, "", text.GetValue(modal))
                CType(modal.AcceptButton, Button).PerformClick()
            End Sub
        watcher.Start()
        action()
        watcher.Dispose()
        Return message
    End Function

    ' Writes text to a .hex file alone in a new folder and opens it through Form1's File open
    ' dialog. Alone, since Mono's dialog can deadlock when it is confirmed while it makes thumbnails
    ' of the pictures in a folder.
    Function OpenHex(ByVal main As IntHexUp.Form1, ByVal text As String) As String
        Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N")))
        Dim path = IO.Path.Combine(folder.FullName, "test.hex")
        IO.File.WriteAllText(path, text)
        main.OpenFileDialog1.FileName = path
        Assert.Equal("", Answer(Sub() main.btnload.PerformClick()))
        Return path
    End Function
End Module
