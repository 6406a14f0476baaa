''' <summary>
''' Runs Form1's fetch against a local map server, reached through the default web proxy, and checks
''' the CSV it writes, the ten status labels and the buttons. xUnit builds a new instance for each
''' test, so the constructor starts a fresh server process and temp folder for each one, and Dispose
''' kills and deletes them. Fetch answers the modal save dialog and the message box from a timer
''' while the button click blocks. Labels reads the status labels in order.
''' </summary>
Public Class FetchTests
    Implements IDisposable

    Private ReadOnly Server As Process
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private ReadOnly Sjis As Text.Encoding = Text.Encoding.GetEncoding("Shift_JIS")

    ' Starts the stand-in for poi-maps.example on a free port and points the program's requests at
    ' it through the default web proxy.
    Public Sub New()
        ' Binding port 0 lets the system pick a free port. Stopping the listener frees that port
        ' for the server process, which takes it as its argument.
        Dim Free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Free.Start()
        Dim Port As Integer = DirectCast(Free.LocalEndpoint, Net.IPEndPoint).Port
        Free.Stop()
        Server = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PoiMapServer.exe") & """ " & Port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Blocks until the server prints its listening line, so no request is sent before it
        ' accepts connections.
        Server.StandardOutput.ReadLine()
        ' Every request from the program then goes to the server as a proxy, which gets the full
        ' URL in its request line.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", Port)
        IO.Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The server loops forever, so it has to be killed.
        Server.Kill()
        IO.Directory.Delete(Folder, True)
    End Sub

    ' Clicks 取得開始 and answers the save dialog with Path, or with Cancel where Path is Nothing,
    ' then dismisses the message box.
    Private Shared Sub Fetch(ByVal F As Form1, ByVal Path As String)
        Dim Answered As Boolean = False
        ' The message box is checked before Modal so it is not taken for the save dialog. Answered
        ' makes sure the dialog is answered only once.
        Dim T As Timer = FormTests.StartTimer(Function()
                                                  For Each Open As Form In Application.OpenForms
                                                      If Open.GetType().Name = "MessageBoxForm" Then
                                                          Open.Close()
                                                          Return True
                                                      ElseIf Open.Modal AndAlso Not Answered Then
                                                          Answered = True
                                                          If Path Is Nothing Then
                                                              ' No message box follows a cancel, so returning True
                                                              ' stops the timer here.
                                                              Open.CancelButton.PerformClick()
                                                              Return True
                                                          End If
                                                          ' The dialog's focused control takes the path.
                                                          ' Returning False keeps the timer running so it can
                                                          ' close the message box that follows.
                                                          Open.ActiveControl.Text = Path
                                                          Open.AcceptButton.PerformClick()
                                                          Return False
                                                      End If
                                                  Next
                                                  Return False
                                              End Function)
        ' The click does not return until the dialog and message box are closed, because the timer
        ' ticks inside their message loops. Only then is the timer disposed.
        FormTests.Find(Of Button)(F, "Button2").PerformClick()
        T.Dispose()
    End Sub

    Private Shared Function Labels(ByVal F As Form1) As String()
        ' Element 0 is Label1's text and element 9 is Label10's, matching CheckBox1 to CheckBox10.
        Return Enumerable.Range(1, 10).Select(Function(N) FormTests.Find(Of Label)(F, "Label" & N).Text).ToArray()
    End Function

    <Fact>
    Public Sub FetchWritesEachMarkerOfTickedRegionsOnce()
        Dim Csv As String = IO.Path.Combine(Folder, "poi.csv")
        Using F As New Form1()
            F.Show()
            FormTests.Find(Of CheckBox)(F, "CheckBox3").Checked = True
            FormTests.Find(Of CheckBox)(F, "CheckBox5").Checked = True
            FormTests.Find(Of TextBox)(F, "TextBox1").Text = "駅"
            Fetch(F, Csv)
            ' The file is read as Shift_JIS. Each row carries the comment from TextBox1 as its
            ' third field, and only regions 3 and 5 are ticked.
            Assert.Equal({"139.767,35.681,駅", "139.622,35.466,駅", "138.569,35.667,駅", "136.648,36.578,駅", "136.882,35.171,駅", "137.735,34.704,駅"}, IO.File.ReadAllLines(Csv, Sjis))
            Assert.Equal({"未取得", "未取得", "取得済み", "未取得", "取得済み", "未取得", "未取得", "未取得", "未取得", "未取得"}, Labels(F))
            ' No file named with tmp appended may remain after the fetch.
            Assert.False(IO.File.Exists(Csv & "tmp"))
            For Each Name As String In {"Button1", "Button2", "Button3"}
                Assert.True(FormTests.Find(Of Button)(F, Name).Enabled)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub BlankCommentWritesEmptyQuotedField()
        Dim Csv As String = IO.Path.Combine(Folder, "poi.csv")
        Using F As New Form1()
            F.Show()
            FormTests.Find(Of CheckBox)(F, "CheckBox1").Checked = True
            Fetch(F, Csv)
            ' An empty comment must be written as two quote marks, not as nothing after the last
            ' comma.
            Assert.Equal({"142.365,43.763,"""""}, IO.File.ReadAllLines(Csv, Sjis))
        End Using
    End Sub

    <Fact>
    Public Sub CancelWritesNoFileAndKeepsLabels()
        Using F As New Form1()
            F.Show()
            FormTests.Find(Of CheckBox)(F, "CheckBox3").Checked = True
            Fetch(F, Nothing)
            ' The folder was created empty, so any entry here would come from the cancelled fetch.
            Assert.Empty(IO.Directory.GetFileSystemEntries(Folder))
            Assert.All(Labels(F), Sub(Text) Assert.Equal("未取得", Text))
        End Using
    End Sub

    <Fact>
    Public Sub UnreachableSiteEnablesButtonsAgain()
        ' Nothing listens on port 1, so the download fails.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", 1)
        Using F As New Form1()
            F.Show()
            FormTests.Find(Of CheckBox)(F, "CheckBox1").Checked = True
            Fetch(F, IO.Path.Combine(Folder, "poi.csv"))
            For Each Name As String In {"Button1", "Button2", "Button3"}
                Assert.True(FormTests.Find(Of Button)(F, Name).Enabled)
            Next
        End Using
    End Sub
End Class
