''' <summary>
''' Scrolls a panel of controls up and down inside a fixed-height viewport panel while a scroll
''' button is held, and highlights the panel under the mouse. A left MouseDown on a button sets
''' currentScrollState and starts timerScroll. Each tick then moves pnlControls.Top by
''' scrollIncrement until an end is reached, where it pins the panel, disables that button and stops
''' the timer. MouseUp clears the state. Each tick stores the offset in prevTop, so a viewport
''' resize can restore it, or reset to the top when everything fits.
''' </summary>
Public Class FlexibleRaters

    Private Enum ScrollState
        Up
        Down
        None
    End Enum

    Private currentScrollState As ScrollState = ScrollState.None
    ''' <summary>
    ''' Pixels moved per timer tick.
    ''' </summary>
    Private scrollIncrement As Integer = 3
    Private prevHeight As Integer
    ''' <summary>
    ''' Last offset written by the timer, reapplied when a resize leaves the viewport still too
    ''' small.
    ''' </summary>
    Private prevTop As Integer

    Public Sub New()

        InitializeComponent()

        pnlControls.Top = 0
        prevTop = 0

        prevHeight = pnlScrollingControls.Height

        AddHandler pnlScrollingControls.SizeChanged, AddressOf pnlScrollingControls_SizeChanged

        ' Only controls already inside pnlControls at this point get hover handlers; children
        ' added later are not wired.
        AddMouseEnterHandler(pnlControls)
        AddMouseLeaveHandler(pnlControls)

    End Sub

    ''' <summary>
    ''' Recursion reaches nested containers at any depth.
    ''' </summary>
    Private Sub AddMouseEnterHandler(ctrl As Control)
        AddHandler ctrl.MouseEnter, AddressOf DistressPanel_MouseEnter
        For Each childCtrl As Control In ctrl.Controls
            AddMouseEnterHandler(childCtrl)
        Next
    End Sub

    Private Sub AddMouseLeaveHandler(ctrl As Control)
        AddHandler ctrl.MouseLeave, AddressOf DistressPanel_MouseLeave
        For Each childCtrl As Control In ctrl.Controls
            AddMouseLeaveHandler(childCtrl)
        Next
    End Sub


    Private Sub timerScroll_Tick(sender As System.Object, e As System.EventArgs) Handles timerScroll.Tick

        Dim incr As Integer = scrollIncrement

        ' Both buttons are re-enabled each tick, and only the branch that reaches a limit disables
        ' its own button.
        btnScrollUp.Enabled = True
        btnScrollDown.Enabled = True

        If currentScrollState = ScrollState.Up Then

            ' Up moves content upward (Top decreases). With viewport 100 and content 250, Top
            ' reaches -147 (Bottom 103, 103-3=100), then is pinned to 100-250=-150.
            If pnlControls.Bottom - scrollIncrement <= pnlScrollingControls.Height Then

                pnlControls.Top = 0

                ' Content shorter than the viewport stays at Top 0.
                If pnlControls.Height > pnlScrollingControls.Height Then
                    pnlControls.Top += pnlScrollingControls.Height - pnlControls.Height
                End If

                incr = 0

                btnScrollUp.Enabled = False
                timerScroll.Stop()

            Else

                incr = scrollIncrement * -1

            End If

        ElseIf currentScrollState = ScrollState.Down Then

            ' Stops at Top 0, so the content's top edge never drops below the viewport's top.
            If pnlControls.Top + scrollIncrement >= 0 Then

                pnlControls.Top = 0
                incr = 0

                btnScrollDown.Enabled = False
                timerScroll.Stop()

            Else

                incr = scrollIncrement

            End If

        End If

        pnlControls.Top += incr

        prevTop = pnlControls.Top

    End Sub

    Private Sub btnScrollUp_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnScrollUp.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Left Then
            currentScrollState = ScrollState.Up
            timerScroll.Start()
        End If

    End Sub

    Private Sub btnScrollDown_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles btnScrollDown.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Left Then
            currentScrollState = ScrollState.Down
            timerScroll.Start()
        End If

    End Sub

    Private Sub ScrollButton_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnScrollUp.MouseUp, btnScrollDown.MouseUp

        currentScrollState = ScrollState.None
        timerScroll.Stop()

    End Sub

    Private Sub pnlScrollingControls_SizeChanged(sender As System.Object, e As System.EventArgs)

        ' When everything fits, scrolling is pointless, so both buttons are disabled.
        If pnlScrollingControls.Height >= pnlControls.Height Then

            'Full view of controls
            pnlControls.Top = 0
            btnScrollUp.Enabled = False
            btnScrollDown.Enabled = False
            timerScroll.Stop()

        Else

            'Not a full view and it could have changed
            btnScrollUp.Enabled = True
            btnScrollDown.Enabled = True

            pnlControls.Top = prevTop

        End If

    End Sub

    Private Sub DistressPanel_MouseEnter(sender As System.Object, e As System.EventArgs)

        ' The exact type test means Panel subclasses take the Else branch and colour their parent
        ' instead.
        If sender.GetType() Is GetType(Panel) Then
            CType(sender, Control).BackColor = Color.White
        Else
            ' A non-panel child highlights its containing control rather than itself.
            CType(sender, Control).Parent.BackColor = Color.White
        End If

    End Sub

    Private Sub DistressPanel_MouseLeave(sender As Object, e As System.EventArgs)

        If sender.GetType() Is GetType(Panel) Then
            CType(sender, Control).BackColor = SystemColors.Control
        Else
            CType(sender, Control).Parent.BackColor = SystemColors.Control
        End If

    End Sub

End Class
