' Lets the player rebind four game controls by clicking a box and pressing a key. Load shows each
' stored setting as "Button N", where N is the numeric key code. A click saves the box's current
' number in PreviousButton, shows a prompt and marks that box as waiting. The shared KeyDown
' handler then writes the pressed key into that box. LostFocus puts the old value back if no key
' arrived, and the save button writes the parsed numbers back to GlobalVariables.Settings before
' closing.
Option Strict On
Public Class PlayerInput

    ''' <summary>
    ''' Records which box is waiting for a key press; None means no box is, so key presses change
    ''' nothing.
    ''' </summary>
    Private Enum TextBox_Clicked
        None
        Left
        Right
        Down
        ShapeTurn
    End Enum
    
    Private TheTextBox_Clicked As TextBox_Clicked = TextBox_Clicked.None
    ''' <summary>
    ''' A single slot serves all four boxes, because only one box waits at a time. Focus leaves the
    ''' waiting box, and its LostFocus restores it, before another box receives its click.
    ''' </summary>
    Private PreviousButton As Integer = 0

    ''' <summary>
    ''' For example, a box showing "Button 12" is clicked and then left without a key press: it goes
    ''' from "Press Any Button" back to "Button 12". The same handling is repeated for the other
    ''' three boxes.
    ''' </summary>
    Private Sub TextBox_Left_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Left.LostFocus
        If TextBox_Left.Text.Contains("Press") Then
            TextBox_Left.Text = "Button " & PreviousButton
        End If
        TheTextBox_Clicked = TextBox_Clicked.None
    End Sub
    Private Sub TextBox_Right_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Right.LostFocus
        If TextBox_Right.Text.Contains("Press") Then
            TextBox_Right.Text = "Button " & PreviousButton
        End If
        TheTextBox_Clicked = TextBox_Clicked.None
    End Sub
    Private Sub TextBox_Down_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Down.LostFocus
        If TextBox_Down.Text.Contains("Press") Then
            TextBox_Down.Text = "Button " & PreviousButton
        End If
        TheTextBox_Clicked = TextBox_Clicked.None
    End Sub
    Private Sub TextBox_ShapeTurn_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_ShapeTurn.LostFocus
        If TextBox_ShapeTurn.Text.Contains("Press") Then
            TextBox_ShapeTurn.Text = "Button " & PreviousButton
        End If
        TheTextBox_Clicked = TextBox_Clicked.None
    End Sub

    Private Sub TextBox_Left_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox_Left.MouseClick
        ' A second click on a box that is already prompting finds no "Button " text, so
        ' PreviousButton keeps the value saved by the first click.
        If TextBox_Left.Text.Contains("Button ") Then
            PreviousButton = CInt(TextBox_Left.Text.Replace("Button ", ""))
        End If
        TextBox_Left.Text = "Press Any Button"
        TheTextBox_Clicked = TextBox_Clicked.Left
    End Sub
    Private Sub TextBox_Right_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox_Right.MouseClick
        If TextBox_Right.Text.Contains("Button ") Then
            PreviousButton = CInt(TextBox_Right.Text.Replace("Button ", ""))
        End If
        TextBox_Right.Text = "Press Any Button"
        TheTextBox_Clicked = TextBox_Clicked.Right
    End Sub
    Private Sub TextBox_Down_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox_Down.MouseClick
        If TextBox_Down.Text.Contains("Button ") Then
            PreviousButton = CInt(TextBox_Down.Text.Replace("Button ", ""))
        End If
        TextBox_Down.Text = "Press Any Button"
        TheTextBox_Clicked = TextBox_Clicked.Down
    End Sub
    Private Sub TextBox_ShapeTurn_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox_ShapeTurn.MouseClick
        If TextBox_ShapeTurn.Text.Contains("Button ") Then
            PreviousButton = CInt(TextBox_ShapeTurn.Text.Replace("Button ", ""))
        End If
        TextBox_ShapeTurn.Text = "Press Any Button"
        TheTextBox_Clicked = TextBox_Clicked.ShapeTurn
    End Sub

    ''' <summary>
    ''' One handler serves all four boxes and writes to the box last clicked, not the sender. The
    ''' state is cleared when that box loses focus, so a key pressed in another box changes nothing.
    ''' </summary>
    Private Sub TextBox_Left_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Down.KeyDown, TextBox_Right.KeyDown, TextBox_ShapeTurn.KeyDown, TextBox_Left.KeyDown
        ' e.KeyCode joined to a string gives its numeric value, so the text stays parseable by the
        ' CInt calls elsewhere.
        Select Case TheTextBox_Clicked
            Case TextBox_Clicked.Left
                TextBox_Left.Text = "Button " & e.KeyCode
            Case TextBox_Clicked.Right
                TextBox_Right.Text = "Button " & e.KeyCode
            Case TextBox_Clicked.Down
                TextBox_Down.Text = "Button " & e.KeyCode
            Case TextBox_Clicked.ShapeTurn
                TextBox_ShapeTurn.Text = "Button " & e.KeyCode
        End Select
    End Sub
    Private Sub cmdSaveInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveInput.Click
        ' A box that still shows the prompt is skipped, and its setting keeps its old value. The
        ' ShapeTurn box is stored in pShift.
        If TextBox_Left.Text.Contains("Button ") Then
            GlobalVariables.Settings.pLeft = CInt(TextBox_Left.Text.Replace("Button ", ""))
        End If
        If TextBox_Right.Text.Contains("Button ") Then
            GlobalVariables.Settings.pRight = CInt(TextBox_Right.Text.Replace("Button ", ""))
        End If
        If TextBox_Down.Text.Contains("Button ") Then
            GlobalVariables.Settings.pDown = CInt(TextBox_Down.Text.Replace("Button ", ""))
        End If
        If TextBox_ShapeTurn.Text.Contains("Button ") Then
            GlobalVariables.Settings.pShift = CInt(TextBox_ShapeTurn.Text.Replace("Button ", ""))
        End If
        Me.Close()
    End Sub

    Private Sub PlayerInput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the "Button N" format that the click and save handlers parse back with CInt.
        Me.TextBox_Left.Text = "Button " & GlobalVariables.Settings.pLeft
        Me.TextBox_Right.Text = "Button " & GlobalVariables.Settings.pRight
        Me.TextBox_Down.Text = "Button " & GlobalVariables.Settings.pDown
        Me.TextBox_ShapeTurn.Text = "Button " & GlobalVariables.Settings.pShift
    End Sub
End Class
