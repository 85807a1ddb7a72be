' Animates the StatusList as a run of simulated tasks: each timer tick raises the current item's
' Value while it shows Running, then marks it Complete or, for the second item, Failed, and moves
' on. The fields i, index and Failed carry that progress between ticks, and Reset zeroes them and
' restarts the timer. The other buttons restyle the list while a run goes on.
Public Class frmTest
    ''' <summary>
    ''' Value of the current item, counted 0 to 99 before the item completes.
    ''' </summary>
    Dim i As Short = 0
    Dim index As Short = 0
    Dim Failed As Short = 0
    ''' <summary>
    ''' The interval set here applies from the next tick: 20 ms up to i = 50, then 10 ms, so each
    ''' item's second half runs twice as fast.
    ''' </summary>
    Private Sub tmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr.Tick
        If i > 50 Then
            tmr.Interval = 10
        Else
            tmr.Interval = 20
        End If
        stat.Items(index).Status = StatusItem.CurrentStatus.Running
        stat.Items(index).Value = i
        i += 1
        ' Only the item at index 1 fails: after the tick that shows Value 50, i is 51, so it is
        ' marked Failed and the next item starts from 0.
        If i > 50 And index = 1 Then
            stat.Items(index).Status = StatusItem.CurrentStatus.Failed
            index += 1
            Failed += 1
            i = 0
        End If
        ' Value 99 is the last one shown; once every item is done, the number of failures is
        ' reported and the timer stops.
        If i = 100 Then
            stat.Items(index).Status = StatusItem.CurrentStatus.Complete
            index += 1
            i = 0
            If index > stat.Items.Count - 1 Then
                lbl.Text = "Tasks have completed, " & Failed & " task failed"
                tmr.Stop()
                tmr.Enabled = False
            End If
        End If

    End Sub

    Private Sub frmTest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Reset()
    End Sub

    Private Sub btnTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTitle.Click
        If stat.ShowTitle = True Then
            stat.ShowTitle = False
        Else
            stat.ShowTitle = True
        End If
    End Sub

    Private Sub btnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColor.Click
        Dim cp As New ColorDialog
        If cp.ShowDialog = Windows.Forms.DialogResult.OK Then stat.LineColor = cp.Color
    End Sub

    Private Sub btnCompleted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompleted.Click
        stat.CompleteImage = ChooseImage(stat.CompleteImage)
    End Sub

    Private Sub btnFailed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFailed.Click
        stat.FailedImage = ChooseImage(stat.FailedImage)
    End Sub

    ' Copies the chosen file's image, so the file is not held open, and releases the one it replaces.
    Private Function ChooseImage(ByVal current As Image) As Image
        Using img As New OpenFileDialog
            img.Filter = "Images|*.gif;*.jpg;*.png"
            If img.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return current
            Using fileImage As Image = Image.FromFile(img.FileName)
                ChooseImage = New Bitmap(fileImage)
            End Using
        End Using
        If current IsNot Nothing Then current.Dispose()
    End Function

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Reset()
    End Sub
    Sub Reset()
        For Each itm As StatusItem In stat.Items
            itm.Status = StatusItem.CurrentStatus.Pending
        Next
        i = 0
        index = 0
        Failed = 0

        If stat.FailedImage IsNot Nothing Then stat.FailedImage.Dispose()
        If stat.CompleteImage IsNot Nothing Then stat.CompleteImage.Dispose()
        If stat.WaitingImage IsNot Nothing Then stat.WaitingImage.Dispose()
        ' ImageList positions 0, 1 and 2 hold the failed, tick and waiting images, by the key
        ' names set in the designer.
        stat.FailedImage = img.Images(0)
        stat.CompleteImage = img.Images(1)
        stat.WaitingImage = img.Images(2)
        stat.LineColor = Color.Silver
        stat.ShowTitle = True
        lbl.Text = ""
        tmr.Enabled = True
        tmr.Start()
    End Sub

    Private Sub stat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stat.Click

    End Sub


    Private Sub btnWaiting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWaiting.Click
        stat.WaitingImage = ChooseImage(stat.WaitingImage)
    End Sub
End Class
