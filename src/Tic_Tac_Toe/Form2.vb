Namespace Tic_Tac_Toe
Public Class Form2

    Dim intSekunden As Integer

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Pixels drawn in the form's own background colour turn see-through, so only its controls
        ' stay visible.
        Me.TransparencyKey = Me.BackColor
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        intSekunden += 1
        ' The form hides on the third tick after activation, and because the count keeps rising
        ' past 3, Hide runs only once per activation.
        If intSekunden = 3 Then
            Me.Hide()
        End If
    End Sub

    Private Sub Form2_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Resetting the count here restarts the three-tick countdown each time the form is
        ' activated.
        intSekunden = 0
        Timer1.Start()

    End Sub
End Class
End Namespace
