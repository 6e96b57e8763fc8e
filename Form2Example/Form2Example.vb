''' <summary>
''' Example for Form2, the winner overlay made for another program: it shows the overlay with a
''' winner and ends once the overlay has hidden itself.
''' </summary>
Public Module Form2Example
    Sub Main()
        Dim overlay As New Tic_Tac_Toe.Form2()
        overlay.Controls("LblGewinner1").Text = "X"
        overlay.Controls("LblGewinner2").Text = "is the winner!"
        AddHandler overlay.VisibleChanged, Sub() If Not overlay.Visible Then Application.ExitThread()
        Application.Run(overlay)
    End Sub
End Module
