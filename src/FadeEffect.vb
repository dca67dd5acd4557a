''' <summary>
''' Pulses any object that exposes Width, Height, Left, Top, Size, BackColor and Refresh, which it
''' reaches by late binding through CallByName. The constructor records the starting size, colour
''' and centre. StartAnimation resets the step counter and starts a 25 ms timer. Each tick then
''' scales the target about that fixed centre while shifting its colour, until the last tick
''' restores the originals and stops the timer.
''' </summary>
Friend NotInheritable Class FadeEffect
    Private OriginalSize As Size
    Private CurrentSize As Size
    Private Center As Point
    Private OriginalColor As Color
    Private CurrentColor As Color
    Private Target As Object
    Private WithEvents Tim As New System.Windows.Forms.Timer
    Private StepCount As Integer

    Friend Sub New(ByVal obj As Object)
        Target = obj
        OriginalSize.Width = CInt(CallByName(obj, "Width", CallType.Get))
        OriginalSize.Height = CInt(CallByName(obj, "Height", CallType.Get))
        ' The centre is fixed from the starting bounds, so each tick can place the target around
        ' it; for example, Left 100 and Width 200 give X = 200.
        Center.X = CInt(CallByName(obj, "Left", CallType.Get) + CallByName(obj, "Width", CallType.Get) \ 2)
        Center.Y = CInt(CallByName(obj, "Top", CallType.Get) + CallByName(obj, "Height", CallType.Get) \ 2)
        Me.OriginalColor = CType(CallByName(obj, "BackColor", CallType.Get), Color)
    End Sub

    Friend Sub StartAnimation()
        CurrentSize = OriginalSize
        CurrentColor = OriginalColor
        StepCount = 0
        Tim.Interval = 25
        Tim.Start()
    End Sub

    Private Sub Tim_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tim.Tick
        Select Case StepCount
            ' Ticks 0 to 19 grow each side by 1 percent with CInt rounding and divide green and
            ' blue by 1.01; for example, width 200 becomes 202, then 204. Ticks 20 to 39 reverse
            ' this, capping green and blue at 255 so FromArgb accepts them.
            Case Is < 20
                CurrentSize.Width = CInt(CurrentSize.Width * 1.01)
                CurrentSize.Height = CInt(CurrentSize.Height * 1.01)
                CallByName(Target, "Left", CallType.Let, Center.X - CurrentSize.Width \ 2)
                CallByName(Target, "Top", CallType.Let, Center.Y - CurrentSize.Height \ 2)
                CallByName(Target, "Size", CallType.Let, CurrentSize)
                CurrentColor = Color.FromArgb(CurrentColor.A, CurrentColor.R, CInt(CurrentColor.G / 1.01), CInt(CurrentColor.B / 1.01))
                CallByName(Target, "BackColor", CallType.Let, CurrentColor)
                CallByName(Target, "Refresh", CallType.Method)
            Case Is < 40
                CurrentSize.Width = CInt(CurrentSize.Width / 1.01)
                CurrentSize.Height = CInt(CurrentSize.Height / 1.01)
                CallByName(Target, "Left", CallType.Let, Center.X - CurrentSize.Width \ 2)
                CallByName(Target, "Top", CallType.Let, Center.Y - CurrentSize.Height \ 2)
                CallByName(Target, "Size", CallType.Let, CurrentSize)
                CurrentColor = Color.FromArgb(CurrentColor.A, CurrentColor.R, CInt(Math.Min(CurrentColor.G * 1.01, 255)), CInt(Math.Min(CurrentColor.B * 1.01, 255)))
                CallByName(Target, "BackColor", CallType.Let, CurrentColor)
                CallByName(Target, "Refresh", CallType.Method)
            ' Because of rounding, the steps need not land on the start values, so tick 40
            ' reapplies the recorded size, position and colour before it disables the timer.
            Case Else
                CallByName(Target, "Size", CallType.Let, OriginalSize)
                CallByName(Target, "Left", CallType.Let, Center.X - OriginalSize.Width \ 2)
                CallByName(Target, "Top", CallType.Let, Center.Y - OriginalSize.Height \ 2)
                CallByName(Target, "BackColor", CallType.Let, OriginalColor)
                CallByName(Target, "Refresh", CallType.Method)
                Tim.Enabled = False
        End Select
        StepCount += 1
    End Sub
End Class
