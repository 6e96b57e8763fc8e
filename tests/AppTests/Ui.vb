''' <summary>
''' Drives a form as a person would: clicks raise the control's own Click event, and a message box
''' is answered by the test once it opens.
''' </summary>
Module Ui
    ''' <summary>Opens the game window as the program does, with a side chosen when one is named.</summary>
    Function Open(Optional side As String = Nothing) As Tic_Tac_Toe.frmtictactoe
        Dim f As New Tic_Tac_Toe.frmtictactoe()
        f.Show()
        If side IsNot Nothing Then ClickOn(f, side)
        Return f
    End Function

    Sub ClickOn(f As Form, name As String)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Controls(name), {EventArgs.Empty})
    End Sub

    ''' <summary>Presses the button labelled answer in the message box titled title.</summary>
    Sub Answer(title As String, answer As String)
        Dim poll As New Timer With {.Interval = 50}
        AddHandler poll.Tick,
            Sub()
                For Each open As Form In Application.OpenForms
                    If open.Text = title Then
                        For Each c As Control In open.Controls
                            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = answer Then
                                poll.Dispose()
                                CType(c, Button).PerformClick()
                                Return
                            End If
                        Next
                    End If
                Next
            End Sub
        poll.Start()
    End Sub

    ''' <summary>Puts marks on the board as the program does: the mark shown, the blank hidden.</summary>
    Sub Place(f As Form, mark As String, ParamArray cells() As Integer)
        For Each cell In cells
            f.Controls(mark & cell).Visible = True
            f.Controls("bb" & cell).Visible = False
        Next
    End Sub

    Function Shown(f As Form, mark As String) As String
        Dim cells = ""
        For cell = 1 To 9
            If f.Controls(mark & cell).Visible Then cells &= cell
        Next
        Return cells
    End Function

    Function Check(f As Form, name As String) As Boolean
        Return CType(f.Controls(name), CheckBox).Checked
    End Function
End Module
