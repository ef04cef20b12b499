' Draws a shadow strip along the Windows taskbar and hosts its settings. On load the form
' minimizes itself, asks the shell where the taskbar sits, and classifies the returned rectangle
' as an edge. The matching resize routine stretches a bundled image to span the screen along that
' edge. It saves the result as a PNG beside the executable and reloads it into picshadow. A load
' routine then positions one frmshadow window and hands it that image with the trackbar value. The
' window is created once in alphaWindow and reused, and later trackbar moves re-send the same
' image at the new value.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Class frmsettings

    Dim imagename As String

    ''' <summary>
    ''' Single shadow window shared by all load routines and the trackbar handler. It stays Nothing
    ''' until the first load routine runs, so the trackbar handler skips it before then.
    ''' </summary>
    Dim alphaWindow As frmshadow = Nothing
    ''' <summary>
    ''' Used only to get the taskbar's handle by its shell class name, which GetTaskBarPos puts in
    ''' APPBARDATA.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True)> _
    Private Shared Function FindWindow(ByVal lpClassName As String, ByVal _
            lpWindowName As String) As IntPtr
    End Function

    ''' <summary>
    ''' Starts minimized and out of the taskbar, then builds and places the shadow straight away.
    ''' </summary>
    Private Sub frmsettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WindowState = FormWindowState.Minimized
        ShowInTaskbar = False
        GetTaskBarPos()
    End Sub

    ''' <summary>
    ''' Takes APPBARDATA ByRef so the shell can write the taskbar rectangle back into the caller's
    ''' structure.
    ''' </summary>
    <DllImport("SHELL32", CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function SHAppBarMessage(ByVal dwMessage As Integer, ByRef _
       pData As APPBARDATA) As Integer
    End Function
    'TaskBar Positions
    Public Enum ABEdge
        ''' <summary>
        ''' Values match the shell's ABE_ constants; GetEdge returns one of these and GetTaskBarPos
        ''' switches on it.
        ''' </summary>
        ABE_LEFT = 0
        ABE_TOP = 1
        ABE_RIGHT = 2
        ABE_BOTTOM = 3
    End Enum

    'AppBar Messages
    Public Enum ABMsg
        ABM_NEW = 0
        ABM_REMOVE = 1
        ABM_QUERYPOS = 2
        ABM_SETPOS = 3
        ABM_GETSTATE = 4
        ''' <summary>
        ''' The only message this form sends; it fills rc with the taskbar bounds in screen
        ''' coordinates.
        ''' </summary>
        ABM_GETTASKBARPOS = 5
        ABM_ACTIVATE = 6
        ABM_GETAUTOHIDEBAR = 7
        ABM_SETAUTOHIDEBAR = 8
        ABM_WINDOWPOSCHANGED = 9
        ABM_SETSTATE = 10
    End Enum

    ''' <summary>
    ''' Field order and types must mirror the native structure, since it is marshaled in sequence to
    ''' SHAppBarMessage.
    ''' </summary>
    Public Structure APPBARDATA
        Public cbSize As Integer
        Public hWnd As IntPtr
        Public uCallbackMessage As Integer
        Public uEdge As Integer
        Public rc As RECT
        Public lParam As Boolean
    End Structure

    Public Structure RECT
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer
    End Structure

    Private Sub GetTaskBarPos()
        Dim taskBarHandle As IntPtr = FindWindow("Shell_TrayWnd", vbNullString)
        Dim appBarData As New APPBARDATA()
        ' The shell reads cbSize to learn the structure size, so it must be set before sending.
        appBarData.cbSize = Marshal.SizeOf(appBarData)
        appBarData.hWnd = taskBarHandle
        ' The return value is not checked; only rc is read afterward.
        SHAppBarMessage(ABMsg.ABM_GETTASKBARPOS, appBarData)
        Select Case GetEdge(appBarData.rc)
            Case ABEdge.ABE_LEFT
                Call resizeleftshadow()
            Case ABEdge.ABE_RIGHT
                Call resizerightshadow()
            Case ABEdge.ABE_TOP
                Call resizetopshadow()
            Case ABEdge.ABE_BOTTOM
                Call resizebottomshadow()
            Case Else
                MsgBox("Taskbar location unavailable.")
                Return
        End Select
    End Sub

    ''' <summary>
    ''' Infers the edge from the rectangle's shape and origin rather than from uEdge. On a 1920x1080
    ''' screen, (0,0,40,1080) has top=left and bottom&gt;right, so left; (0,0,1920,40) has
    ''' bottom&lt;right, so top; (0,1040,1920,1080) has top&gt;left, so bottom; (1880,0,1920,1080)
    ''' has top&lt;left and falls through to right.
    ''' </summary>
    Private Function GetEdge(ByVal rc As RECT) As Integer
        Dim edge As Integer = -1
        If rc.top = rc.left AndAlso rc.bottom > rc.right Then
            edge = ABEdge.ABE_LEFT
        ElseIf rc.top = rc.left AndAlso rc.bottom < rc.right Then
            edge = ABEdge.ABE_TOP
        ElseIf rc.top > rc.left Then
            edge = ABEdge.ABE_BOTTOM
        Else
            edge = ABEdge.ABE_RIGHT
        End If
        Return edge
    End Function


    ''' <summary>
    ''' Places the shadow at the working area's left with its top 14 pixels above the working-area
    ''' height, so a height of 1040 gives Top 1026. Show runs before positioning, so the window
    ''' appears first and then moves.
    ''' </summary>
    Sub loadbottomshadow()

        If alphaWindow Is Nothing Then
            alphaWindow = New frmshadow
        End If

        alphaWindow.Show()

        alphaWindow.Left = Screen.PrimaryScreen.WorkingArea.Left
        alphaWindow.Top = Screen.PrimaryScreen.WorkingArea.Height - 14

        alphaWindow.SelectBitmap(CType(picshadow.BackgroundImage, Bitmap), trackbaropacity.Value)

    End Sub
    ''' <summary>
    ''' The top and left variants both anchor the window at the working area's top-left corner; only
    ''' the bitmap picshadow holds differs.
    ''' </summary>
    Sub loadtopshadow()

        If alphaWindow Is Nothing Then
            alphaWindow = New frmshadow
        End If

        alphaWindow.Show()

        alphaWindow.Left = Screen.PrimaryScreen.WorkingArea.Left
        alphaWindow.Top = Screen.PrimaryScreen.WorkingArea.Top


        alphaWindow.SelectBitmap(CType(picshadow.BackgroundImage, Bitmap), trackbaropacity.Value)


    End Sub

    Sub loadleftshadow()

        If alphaWindow Is Nothing Then
            alphaWindow = New frmshadow
        End If

        alphaWindow.Show()

        alphaWindow.Left = Screen.PrimaryScreen.WorkingArea.Left
        alphaWindow.Top = Screen.PrimaryScreen.WorkingArea.Top


        alphaWindow.SelectBitmap(CType(picshadow.BackgroundImage, Bitmap), trackbaropacity.Value)


    End Sub


    Sub loadrightshadow()

        If alphaWindow Is Nothing Then
            alphaWindow = New frmshadow
        End If

        alphaWindow.Show()

        ' Mirrors the bottom case horizontally: a working width of 1920 puts Left at 1906.
        alphaWindow.Left = Screen.PrimaryScreen.WorkingArea.Width - 14
        alphaWindow.Top = Screen.PrimaryScreen.WorkingArea.Top


        alphaWindow.SelectBitmap(CType(picshadow.BackgroundImage, Bitmap), trackbaropacity.Value)


    End Sub

    ''' <summary>
    ''' Keeps the label in sync and, once a shadow exists, re-sends the current picshadow image with
    ''' the new value. Before any load routine has run, only the label changes.
    ''' </summary>
    Private Sub trackbaropacity_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackbaropacity.ValueChanged
        lblopacity.Text = trackbaropacity.Value.ToString()

        If alphaWindow IsNot Nothing Then
            alphaWindow.SelectBitmap(CType(picshadow.BackgroundImage, Bitmap), trackbaropacity.Value)
        End If
    End Sub

    ''' <summary>
    ''' Stretches the left resource vertically to the working-area height plus 900 while keeping its
    ''' width, so 1040 becomes 1940. The result goes through a PNG in the startup folder and back
    ''' into picshadow, because the load routine reads its bitmap from picshadow.
    ''' </summary>
    Sub resizeleftshadow()

        Dim bmp As New Bitmap(My.Resources.left)
        Dim graph As Graphics
        Dim height As Integer
        Dim bmp2 As Bitmap
        Dim width = bmp.Width
        height = Screen.PrimaryScreen.WorkingArea.Height + 900
        bmp2 = New Bitmap(width, height)
        graph = Graphics.FromImage(bmp2)
        graph.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        graph.DrawImage(bmp, New Rectangle(0, 0, width, height), New Rectangle(0, 0, bmp.Width, bmp.Height), GraphicsUnit.Pixel)
        ' The graphics object and source bitmap are released before saving. bmp2 is released only
        ' after the save, because the image shown later comes from the file.
        graph.Dispose()
        bmp.Dispose()

        ' Overwrites any earlier file of the same name on each run.
        bmp2.Save(Application.StartupPath & "\left.png", System.Drawing.Imaging.ImageFormat.Png)
        bmp2.Dispose()

        picshadow.BackgroundImage = Image.FromFile(Application.StartupPath & "\left.png")
        loadleftshadow()
    End Sub

    Sub resizerightshadow()

        Dim bmp As New Bitmap(My.Resources.right)
        Dim graph As Graphics
        Dim height As Integer
        Dim bmp2 As Bitmap
        Dim width = bmp.Width
        height = Screen.PrimaryScreen.WorkingArea.Height + 900
        bmp2 = New Bitmap(width, height)
        graph = Graphics.FromImage(bmp2)
        graph.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        graph.DrawImage(bmp, New Rectangle(0, 0, width, height), New Rectangle(0, 0, bmp.Width, bmp.Height), GraphicsUnit.Pixel)
        graph.Dispose()
        bmp.Dispose()

        bmp2.Save(Application.StartupPath & "\right.png", System.Drawing.Imaging.ImageFormat.Png)
        bmp2.Dispose()

        picshadow.BackgroundImage = Image.FromFile(Application.StartupPath & "\right.png")
        loadrightshadow()
    End Sub

    ''' <summary>
    ''' Same pipeline as the side shadows but stretched horizontally: width becomes the working-area
    ''' width plus 900 while the resource's height is kept.
    ''' </summary>
    Sub resizetopshadow()

        Dim bmp As New Bitmap(My.Resources.top)

        Dim graph As Graphics
        Dim height As Integer
        Dim bmp2 As Bitmap
        Dim width As Integer
        width = Screen.PrimaryScreen.WorkingArea.Width + 900
        height = bmp.Height
        bmp2 = New Bitmap(width, height)
        graph = Graphics.FromImage(bmp2)
        graph.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        graph.DrawImage(bmp, New Rectangle(0, 0, width, height), New Rectangle(0, 0, bmp.Width, bmp.Height), GraphicsUnit.Pixel)
        graph.Dispose()
        bmp.Dispose()

        bmp2.Save(Application.StartupPath & "\top.png", System.Drawing.Imaging.ImageFormat.Png)
        bmp2.Dispose()

        picshadow.BackgroundImage = Image.FromFile(Application.StartupPath & "\top.png")
        loadtopshadow()
    End Sub
    ''' <summary>
    ''' Bottom counterpart of resizetopshadow, ending in loadbottomshadow.
    ''' </summary>
    Sub resizebottomshadow()

        Dim bmp As New Bitmap(My.Resources.bottom)

        Dim graph As Graphics
        Dim height As Integer
        Dim bmp2 As Bitmap
        Dim width As Integer
        width = Screen.PrimaryScreen.WorkingArea.Width + 900
        height = bmp.Height
        bmp2 = New Bitmap(width, height)
        graph = Graphics.FromImage(bmp2)
        graph.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        graph.DrawImage(bmp, New Rectangle(0, 0, width, height), New Rectangle(0, 0, bmp.Width, bmp.Height), GraphicsUnit.Pixel)
        graph.Dispose()
        bmp.Dispose()

        bmp2.Save(Application.StartupPath & "\bottom.png", System.Drawing.Imaging.ImageFormat.Png)
        bmp2.Dispose()

        picshadow.BackgroundImage = Image.FromFile(Application.StartupPath & "\bottom.png")
        loadbottomshadow()

    End Sub

    ''' <summary>
    ''' Hides the tray icon first so it does not linger in the notification area after the process
    ''' exits.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        NotifyIcon1.Visible = False
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Hides the settings form without closing it, so alphaWindow and the tray icon stay alive.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Visible = False

        WindowState = FormWindowState.Minimized
        ShowInTaskbar = False

    End Sub

    ''' <summary>
    ''' Opens a web page in the default browser through the shell.
    ''' </summary>
    Private Sub pictwc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictwc.Click
        Process.Start("http://www.northwind-review.example")

    End Sub

    ''' <summary>
    ''' Opens a donation web page in the default browser.
    ''' </summary>
    Private Sub picdonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picdonate.Click
        Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=donations@example.com&item_name=Image//www.paypal.com/cgi-bin/webscr?cmd=_donations&business=donations@example.com&item_name=Taskbar Shadow Donation Page    Thank You for your Contribution&&no_shipping=0&no_note=0&currency_code=USD&lc=US&bn=PP%2dDonationsBF&charset=UTF%2d8")
    End Sub
End Class
