''' <summary>
''' Tests the settings window and the shadow window that its Load opens. Start sets TASKBAR_RECT
''' before it shows the shared settings form, because Load reads the taskbar at that point. Dispose
''' closes every open form after each test, so no window carries over into the next one.
''' </summary>
Public Class ShadowTests
    Implements IDisposable

    Private ReadOnly settings As New frmsettings()

    ' Shows the settings window as the program does, so its Load asks the shell stand-in for the
    ' taskbar that rect names, and returns the one shadow window that Load opens.
    Private Function Start(ByVal rect As String) As frmshadow
        Environment.SetEnvironmentVariable("TASKBAR_RECT", rect)
        settings.Show()
        ' Single fails unless Load opened exactly one shadow window.
        Return Application.OpenForms.OfType(Of frmshadow)().Single()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList takes a snapshot first, because closing a form removes it from OpenForms while
        ' the loop is running.
        For Each form In Application.OpenForms.OfType(Of Form)().ToList()
            form.Close()
        Next
    End Sub

    <Theory>
    <InlineData("0,0,40,1040", "left")>
    <InlineData("0,0,1920,40", "top")>
    <InlineData("1880,0,1920,1080", "right")>
    <InlineData("0,1040,1920,1080", "bottom")>
    Public Sub StartPutsTheStretchedShadowAtTheTaskbarsEdge(ByVal rect As String, ByVal edge As String)
        Dim shadow = Start(rect)
        Dim area = Screen.PrimaryScreen.WorkingArea
        ' The shadow is expected to be 14 pixels thick at the taskbar's edge and 900 pixels longer
        ' than the working area; on a 1920-wide area the right shadow starts at x 1906.
        Dim expected As Rectangle
        Select Case edge
            Case "left"
                expected = New Rectangle(area.Left, area.Top, 14, area.Height + 900)
            Case "top"
                expected = New Rectangle(area.Left, area.Top, area.Width + 900, 14)
            Case "right"
                expected = New Rectangle(area.Width - 14, area.Top, 14, area.Height + 900)
            Case Else
                expected = New Rectangle(area.Left, area.Height - 14, area.Width + 900, 14)
        End Select
        Assert.True(shadow.Visible)
        Assert.Equal(expected, shadow.Bounds)
    End Sub

    <Fact>
    Public Sub SliderShowsItsValueAndDrawsTheShadowAtThatOpacity()
        Dim shadow = Start("0,1040,1920,1080")
        ' Integer division scales the current alpha by 51/255, so an alpha of 255 gives 51.
        Dim expected = CType(shadow.BackgroundImage, Bitmap).GetPixel(0, 0).A * 51 \ 255

        settings.trackbaropacity.Value = 51

        Assert.Equal("51", settings.lblopacity.Text)
        ' The range allows one step either way for single-precision rounding in the color matrix.
        Assert.InRange(CType(shadow.BackgroundImage, Bitmap).GetPixel(0, 0).A, expected - 1, expected + 1)
    End Sub

    <Fact>
    Public Sub OkHidesTheSettingsWindowAndLeavesTheShadow()
        Dim shadow = Start("0,1040,1920,1080")

        settings.Button1.PerformClick()

        Assert.False(settings.Visible)
        Assert.True(shadow.Visible)
    End Sub

    <Fact>
    Public Sub ExitClosesTheSettingsAndShadowWindows()
        Start("0,1040,1920,1080")

        settings.ExitToolStripMenuItem.PerformClick()

        ' An empty collection means both windows were closed, not merely hidden.
        Assert.Empty(Application.OpenForms)
    End Sub
End Class
