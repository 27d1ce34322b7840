' Runs a small capture toolbar. The capture button starts a timer whose interval comes from a
' delay menu. Each tick hides the toolbar, waits briefly, then captures an area, the whole desktop
' or a window, depending on the shared screenClipMode value. Desktop and window shots are saved as
' PNG files under the user's Documents in easyInfo/Captures, named by getNowID(), and the path is
' stored in captureFileName before the viewer form opens. Area mode hands off to a modal
' area-selection form instead, and every handler catches its own exceptions and writes them to the
' console and to errLogFile.
Imports System.IO
Public Class frmScreenCapture
    ''' <summary>
    ''' One capture helper is reused for every shot this form takes.
    ''' </summary>
    Dim sc As New clsScreenCapture
    Private Sub btnTakeCapture_Click(sender As Object, e As EventArgs) Handles btnTakeCapture.Click
        Try
            ' The capture does not run here; the tick handler does it after the delay. The
            ' interval stays at whatever setUpTimer last set, so a delay picked once also applies
            ' to later captures.
            timerCapture.Enabled = True
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub
    Private Sub takeCapture()
        Try
            ' Only 0, 1 and 2 are handled; any other value captures nothing, and the toolbar,
            ' already hidden by the tick, stays hidden.
            If screenClipMode = 0 Then
                getArea()

            ElseIf screenClipMode = 1 Then
                getDesktop()
            ElseIf screenClipMode = 2 Then
                getWindow()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub
    Private Sub getDesktop()
        Try
            Me.Cursor = Cursors.WaitCursor
            captureFileName = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "/easyInfo/Captures/", getNowID() & ".png")
            ' Using disposes the image once it is saved, so only the file on disk remains.
            Using shot As Image = sc.CaptureScreen()
                shot.Save(captureFileName, Imaging.ImageFormat.Png)
            End Using
            ' On success the toolbar stays hidden while the viewer is shown.
            frmViewCapture.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The toolbar, hidden by the tick, comes back so the user can try again.
            Me.Cursor = Cursors.Default
            Me.Show()
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub
    Private Sub getWindow()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The message box blocks until it is dismissed, so the capture is taken only after the
            ' user closes it.
            MsgBox("Choose window to capture")
            captureFileName = Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "/easyInfo/Captures/", getNowID() & ".png")
            Using shot As Image = sc.captureActiveWindow()
                shot.Save(captureFileName, Imaging.ImageFormat.Png)
            End Using
            frmViewCapture.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The toolbar, hidden by the tick, comes back so the user can try again.
            Me.Cursor = Cursors.Default
            Me.Show()
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub
    Private Sub getArea()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The area form is set up and shown only when no open form has that name; otherwise
            ' nothing happens apart from the cursor change.
            If My.Application.OpenForms("frmArea") Is Nothing Then
                frmScreenArea.rctCutOut.Left = Me.Left
                frmScreenArea.rctCutOut.Top = Me.Top
                frmScreenArea.rctCutOut.BorderWidth = rctBorder
                frmScreenArea.rctCutOut.BorderColor = Color.FromName(rctColorName)
                ' The rectangle starts at the toolbar's own position and takes its border width
                ' and colour from the shared rctBorder and rctColorName settings.
                frmScreenArea.ShowDialog()
                ' Clearing the default instance disposes it, so the next use of frmScreenArea
                ' builds a fresh form with the rectangle set up again.
                frmScreenArea = Nothing
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub
    Private Sub btnDelay_Click(sender As Object, e As EventArgs) Handles btnDelay.Click
        Try
            ContextMenuTimer.Show(btnDelay, 0, 0)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Try
            frmTree.showWindow()
            Me.Close()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub mnuDelay0_Click(sender As Object, e As EventArgs) Handles mnuDelay0.Click, mnuDelay1.Click, mnuDelay2.Click, mnuDelay3.Click, mnuDelay4.Click, mnuDelay5.Click, mnuDelay10.Click
        Try
            unCheckAll()
            ' The item's Tag holds the delay in seconds, so a Tag of 5 becomes 5. A non-numeric
            ' Tag throws here after unCheckAll has run, which leaves no item checked.
            Dim t As Integer = CInt(CType(sender, ToolStripMenuItem).Tag)
            CType(sender, ToolStripMenuItem).Checked = True
            setUpTimer(t)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub
    Private Sub unCheckAll()
        Try
            mnuDelay0.Checked = False
            mnuDelay1.Checked = False
            mnuDelay2.Checked = False
            mnuDelay3.Checked = False
            mnuDelay4.Checked = False
            mnuDelay5.Checked = False
            mnuDelay10.Checked = False
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub
    Private Sub setUpTimer(tSeconds As Integer)
        Try
            ' For example, 3 seconds gives 3000 ms. Zero or a negative value falls to 1 ms,
            ' because a Windows Forms timer rejects intervals below 1, and that makes the capture
            ' fire almost at once.
            If tSeconds > 0 Then
                timerCapture.Interval = 1000 * tSeconds
            Else
                timerCapture.Interval = 1
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles timerCapture.Tick
        Try
            ' Disabling the timer first means each click produces only one capture.
            timerCapture.Enabled = False
            Me.Hide()
            ' Pumping messages and then sleeping half a second lets the hidden toolbar disappear
            ' from the screen before the shot is taken.
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)

            takeCapture()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub frmScreenCapture_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The toolbar opens at frmTree's position.
            Me.Top = frmTree.Top
            Me.Left = frmTree.Left
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub frmScreenCapture_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' This runs for every way the form can close, including the cancel button, so frmTree
            ' is brought back whenever this form goes away.
            frmTree.showWindow()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub


End Class
