<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Helpers for driving forms, and tests of Form1's buttons, menu and HasString, and of the program
''' ending from its own window.
''' </summary>
Public Class FormTests

    ' Runs Act on each tick of a WinForms timer until it returns True; the timer is started before
    ' a click that opens a modal dialog, so Act runs inside that dialog's message loop.
    Public Shared Function StartTimer(ByVal Act As Func(Of Boolean)) As Timer
        ' The WinForms timer ticks on the UI thread, so Act may touch forms, trying again every
        ' 200 ms. The caller must dispose the returned timer.
        Dim T As New Timer With {.Interval = 200}
        AddHandler T.Tick, Sub()
                               If Act() Then T.Stop()
                           End Sub
        T.Start()
        Return T
    End Function

    Public Shared Function Find(Of C As Control)(ByVal Parent As Control, ByVal Name As String) As C
        ' Searches all nested controls and takes the first match. It throws when no control has
        ' the name or the match is not of type C.
        Return DirectCast(Parent.Controls.Find(Name, True)(0), C)
    End Function

    <Fact>
    Public Sub StartAndExitEndsWithCodeZero()
        ' Without a window manager the form's X window is its client area, where Button3 stands.
        Dim Target As Point
        Using F As New Form1()
            ' The form is never shown and only gives Button3's centre. For example, Left 10 and
            ' Width 75 give X = 10 + 75 \ 2 = 47.
            Dim B As Button = Find(Of Button)(F, "Button3")
            Target = New Point(B.Left + B.Width \ 2, B.Top + B.Height \ 2)
        End Using
        Dim P As Process = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GalsaNor.exe") & """") With {.UseShellExecute = False})
        Try
            ' The search finds nothing until the window is mapped, so it is tried again.
            Dim Found As Boolean = False
            For Attempt As Integer = 1 To 60
                ' The mouse moves to Target relative to the found window before clicking. A zero
                ' exit code is taken as the window having been found.
                Dim Click As Process = Process.Start(New ProcessStartInfo("xdotool", String.Format("search --onlyvisible --name ""^GalsaNor Maker$"" mousemove --window %1 {0} {1} click 1", Target.X, Target.Y)) With {.UseShellExecute = False})
                Click.WaitForExit()
                Found = Click.ExitCode = 0
                ' Up to 60 tries, one second apart, give the window about a minute to appear.
                If Found Then Exit For
                Threading.Thread.Sleep(1000)
            Next
            Assert.True(Found)
            ' Clicking Button3 must end the process with exit code 0 within 30 seconds.
            Assert.True(P.WaitForExit(30000))
            Assert.Equal(0, P.ExitCode)
        Finally
            ' Only a process still running is killed, so a failed assertion leaves no window
            ' behind.
            If Not P.HasExited Then P.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub ResetUnticksRegionsAndClearsLabelsAndComment()
        Using F As New Form1()
            F.Show()
            ' N takes 1, 4, 7 and 10, so the reset is checked on both ticked and unticked boxes.
            For N As Integer = 1 To 10 Step 3
                Find(Of CheckBox)(F, "CheckBox" & N).Checked = True
                Find(Of Label)(F, "Label" & N).Text = "取得済み"
            Next
            Find(Of TextBox)(F, "TextBox1").Text = "メモ"
            Find(Of Button)(F, "Button1").PerformClick()
            For N As Integer = 1 To 10
                Assert.False(Find(Of CheckBox)(F, "CheckBox" & N).Checked)
                Assert.Equal("未取得", Find(Of Label)(F, "Label" & N).Text)
            Next
            Assert.Equal("", Find(Of TextBox)(F, "TextBox1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub AboutOpensModalDialogThatOkCloses()
        Dim Seen As String = Nothing
        Using F As New Form1()
            F.Show()
            Dim T As Timer = StartTimer(Function()
                                            For Each Open As Form In Application.OpenForms
                                                ' Modal is true only for a form shown with
                                                ' ShowDialog, so this proves the menu item opens
                                                ' Form2 modally.
                                                If TypeOf Open Is Form2 AndAlso Open.Modal Then
                                                    Seen = Find(Of Label)(Open, "Label1").Text
                                                    ' Form2's Button1 closes it, which ends the modal
                                                    ' loop so the menu item's PerformClick returns.
                                                    Find(Of Button)(Open, "Button1").PerformClick()
                                                    Return True
                                                End If
                                            Next
                                            Return False
                                        End Function)
            DirectCast(F.MainMenuStrip.Items("AboutToolStripMenuItem"), ToolStripMenuItem).PerformClick()
            T.Dispose()
        End Using
        ' Seen stays Nothing if the dialog never opened.
        Assert.Equal("GalsaNor Maker", Seen)
    End Sub

    <Fact>
    Public Sub HasStringFindsOnlyNonEmptyWordsInTarget()
        Assert.True(Form1.HasString("myGmapAddMarker(mygmap_map,1,2,'a');", "myGmapAddMarker(mygmap_map"))
        Assert.False(Form1.HasString("var mygmap_map = myGmapInit('mygmap', 1, 2, 9);", "myGmapAddMarker(mygmap_map"))
        ' Unlike String.Contains, an empty word counts as not found.
        Assert.False(Form1.HasString("myGmapAddMarker(mygmap_map,1,2,'a');", ""))
    End Sub
End Class
