''' <summary>
''' Each check box copies its checked state into a fixed slot of Form1's boolConditions array
''' through updateCondition, and the button hides the form. The slot need not match the box's
''' number: check1 writes slot 15.
''' </summary>
Public Class Form2

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        Me.Visible = False
    End Sub

    Private Sub check1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles check1.CheckedChanged
        updateCondition(15, sender)
    End Sub

    Private Sub check2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles check2.CheckedChanged
        updateCondition(2, sender)
    End Sub

    Private Sub check6_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles check6.CheckedChanged
        updateCondition(6, sender)
    End Sub

    Private Sub check8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles check8.CheckedChanged
        updateCondition(8, sender)
    End Sub

    Public Sub updateCondition(ByVal idx As Integer, ByRef chkCondition As CheckBox)
        Try
            ' Any exception here, such as an index outside the array, is caught and ignored, so
            ' the flag stays unchanged.
            Form1.boolConditions(idx) = chkCondition.Checked

        Catch ex As Exception
        End Try
    End Sub
End Class
