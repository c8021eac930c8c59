''' <summary>
''' Drives Form1's window frame on the test's thread through the Pump helpers. It covers the
''' maximized start with its title and start page, maximize and restore through btnMax and clicks on
''' the title, resizing and moving by real pointer drags, minimizing and closing, and the built
''' program run as its own process under mono. Drags and clicks go through the external xdotool
''' tool, which moves the real pointer, so these tests need a display with the form mapped on it.
''' Restored bounds are compared with Form1's x, y, w and h fields. The frame's state is read from
''' btnMax's text: "2" while maximized and "1" while restored.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub StartsMaximizedWithTitleAtTheStartPage()
        Using f As Form1 = ShowForm1()
            Assert.Equal(Screen.PrimaryScreen.WorkingArea, f.Bounds)
            Assert.Equal("2", f.btnMax.Text)
            Dim asm As Reflection.Assembly = GetType(Form1).Assembly
            Dim product As String = CType(Attribute.GetCustomAttribute(asm, GetType(Reflection.AssemblyProductAttribute)), Reflection.AssemblyProductAttribute).Product
            Dim version As String = CType(Attribute.GetCustomAttribute(asm, GetType(Reflection.AssemblyInformationalVersionAttribute)), Reflection.AssemblyInformationalVersionAttribute).InformationalVersion
            Assert.Equal(product & "  " & version.Substring(0, 5), f.lblTitle.Text)
            Dim source As Uri = BrowserOf(f).Source
            Assert.True(source.IsFile)
            Assert.Equal(Path.Combine(Application.StartupPath, "Assets", "index.html"), source.LocalPath)
        End Using
    End Sub

    <Fact>
    Public Sub MaximizeAndTitleClickToggleAndRestoreTheFrame()
        Using f As Form1 = ShowForm1()
            f.btnMax.PerformClick()
            Wait(100)
            Assert.Equal("1", f.btnMax.Text)
            Assert.Equal(New Rectangle(f.x, f.y, f.w, f.h), f.Bounds)
            Assert.NotEqual(Screen.PrimaryScreen.WorkingArea, f.Bounds)
            Assert.True(f.mainLayout.Visible)
            ' While restored, the title strip sits inside mainLayout; while maximized, it is moved
            ' onto the form itself and mainLayout is hidden.
            Assert.Same(f.mainLayout, f.topPanel.Parent)
            ' The top resize edge shows a sizing cursor only while restored.
            Assert.Equal(Cursors.SizeNS, f.sizeUp1.Cursor)
            Dim restored As Rectangle = f.Bounds
            Dim stripHeight As Integer = f.topPanel.Height

            Raise(f.lblTitle, "OnClick", EventArgs.Empty)
            Wait(100)
            Assert.Equal("2", f.btnMax.Text)
            Assert.Equal(Screen.PrimaryScreen.WorkingArea, f.Bounds)
            Assert.False(f.mainLayout.Visible)
            Assert.Same(f, f.topPanel.Parent)
            Assert.Equal(Cursors.Arrow, f.sizeUp1.Cursor)

            Raise(f.lblTitle, "OnClick", EventArgs.Empty)
            Wait(100)
            Assert.Equal(restored, f.Bounds)
            ' A maximize and restore round trip must leave the strip's height as it was.
            Assert.Equal(stripHeight, f.topPanel.Height)
        End Using
    End Sub

    <Fact>
    Public Sub DraggingTheRightEdgeSizesAndDraggingTheTitleMovesTheWindow()
        Using f As Form1 = ShowForm1()
            f.btnMax.PerformClick()
            Wait(300)
            Dim before As Rectangle = f.Bounds
            Drag(f.sizeRight1, 60, 0)
            ' Only the width grows; the left edge, top and height stay.
            Assert.Equal(New Rectangle(before.X, before.Y, before.Width + 60, before.Height), f.Bounds)

            Drag(f.lblTitle, -40, 30)
            Assert.Equal(New Rectangle(before.X - 40, before.Y + 30, before.Width + 60, before.Height), f.Bounds)
            ' Moving the window by its title must not maximize it.
            Assert.Equal("1", f.btnMax.Text)
        End Using
    End Sub

    ''' <summary>Presses button 1 on the control's middle, moves the pointer by (dx, dy) and lets go, as a person would.</summary>
    Private Sub Drag(ByVal target As Control, ByVal dx As Integer, ByVal dy As Integer)
        Dim start As Point = target.PointToScreen(New Point(target.Width \ 2, target.Height \ 2))
        ' The pointer moves in two steps with pauses, so the form sees motion while the button is
        ' down; integer division halves the offset, e.g. dx = -40 gives -20, then -40.
        Dim script As String = String.Format("mousemove {0} {1} mousedown 1 sleep 0.3 mousemove {2} {3} sleep 0.3 mousemove {4} {5} sleep 0.3 mouseup 1",
                                             start.X, start.Y, start.X + dx \ 2, start.Y + dy \ 2, start.X + dx, start.Y + dy)
        Using xdotool As Process = Process.Start("xdotool", script)
            ' Wait rather than WaitForExit: the form runs on this thread and must keep handling
            ' the mouse messages that xdotool produces.
            Do
                Wait(100)
            Loop Until xdotool.HasExited
        End Using
        Wait(300)
    End Sub

    <Fact>
    Public Sub MinimizesAndCloses()
        Dim f As Form1 = ShowForm1()
        f.btnMin.PerformClick()
        Wait(300)
        Assert.Equal(FormWindowState.Minimized, f.WindowState)
        f.btnClose.PerformClick()
        Wait(100)
        ' The close button disposes the form, so no Using block is needed.
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub ProgramOpensItsStartPageAndEndsWhenClosed()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "netgalnoloramblyopia.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using program As Process = Process.Start(info)
            Dim line As String = program.StandardOutput.ReadLine()
            ' The program's first output line is its WebCore navigate log, which it prints only
            ' under verbose logging.
            Assert.StartsWith("[web] navigate file://", line)
            ' Substring(15) skips "[web] navigate ", 6 + 9 characters, leaving the file URI.
            Assert.True(File.Exists(New Uri(line.Substring(15)).LocalPath))
            ' The close button is at the top right of the maximized window; it may not be mapped yet.
            Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
            For attempt As Integer = 1 To 15
                ' Clicks 25 pixels left of the working area's right edge and 10 below its top,
                ' retrying up to 15 times with a one-second wait for exit each time.
                Process.Start("xdotool", String.Format("mousemove {0} {1} click 1", area.Right - 25, area.Top + 10)).WaitForExit()
                If program.WaitForExit(1000) Then Exit For
            Next
            Assert.True(program.HasExited)
        End Using
    End Sub
End Class
