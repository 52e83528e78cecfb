''' <summary>
''' A settings form that copies each control's input into a public field as soon as the control
''' changes. Fields are the form's output: numeric boxes store a value only when it passes the
''' numeric check, and otherwise flag the box through Obj_Error. Check boxes copy their Checked
''' state, and the three method options each write a fixed keyword into the shared OP_Method string.
''' Continue just closes the form, so whatever the fields held at that moment is the result.
''' </summary>
Public Class OP_Configure
    Public OP_Value As Double
    Public OP_Lower As Double
    Public OP_Upper As Double
    Public OP_Verify As Boolean
    Public OP_Sensitivity As Boolean
    Public OP_Error As Double
    Public OP_Method As String
    Public OP_Increment As Double
    Public OP_Optimize As Boolean

    Private Sub Box_Value_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Box_Value.TextChanged
        ' Both tests run, since And does not short-circuit; text such as "2.5" stores 2.5, while
        ' blank or non-numeric text leaves OP_Value at its last accepted value.
        If IsNumeric(Box_Value.Text) And Box_Value.Text.Length > 0 Then
            OP_Value = Convert.ToDouble(Box_Value.Text)
            ' An empty message clears any error icon set earlier on this box.
            Obj_Error.SetError(Me.Box_Value, "")
        Else
            Obj_Error.SetError(Me.Box_Value, "This field cannot be blank and must be a valid number.")
        End If
    End Sub

    Private Sub Box_Lower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Box_Lower.ValueChanged
        ' The same accept-or-flag pattern as the value box, so an invalid entry keeps the previous
        ' OP_Lower rather than resetting it.
        If IsNumeric(Box_Lower.Value) And Not IsNothing(Box_Lower.Value) Then
            OP_Lower = Convert.ToDouble(Box_Lower.Value)
            Obj_Error.SetError(Me.Box_Lower, "")
        Else
            Obj_Error.SetError(Me.Box_Lower, "This field cannot be blank and must be a valid number.")
        End If
    End Sub

    Private Sub Box_Upper_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Box_Upper.ValueChanged
        If IsNumeric(Box_Upper.Value) And Not IsNothing(Box_Upper.Value) Then
            OP_Upper = Convert.ToDouble(Box_Upper.Value)
            Obj_Error.SetError(Me.Box_Upper, "")
        Else
            Obj_Error.SetError(Me.Box_Upper, "This field cannot be blank and must be a valid number.")
        End If
    End Sub

    Private Sub Opt_Verify_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_Verify.CheckedChanged
        ' The field starts False and is updated on every toggle, so it always mirrors the box once
        ' the user has changed it.
        OP_Verify = Opt_Verify.Checked
    End Sub

    Private Sub Opt_Sensitivity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_Sensitivity.CheckedChanged
        OP_Sensitivity = Opt_Sensitivity.Checked
    End Sub

    Private Sub Box_Error_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Box_Error.ValueChanged
        If IsNumeric(Box_Error.Value) And Not IsNothing(Box_Error.Value) Then
            OP_Error = Convert.ToDouble(Box_Error.Value)
            Obj_Error.SetError(Me.Box_Error, "")
        Else
            Obj_Error.SetError(Me.Box_Error, "This field cannot be blank and must be a valid number.")
        End If
    End Sub

    Private Sub Opt_Linear_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_Linear.CheckedChanged
        ' CheckedChanged is raised on both checking and unchecking, and this handler does not read
        ' Checked, so OP_Method holds whichever option's event was raised last.
        OP_Method = "LINEAR"
    End Sub

    Private Sub Opt_Logarithmic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_Logarithmic.CheckedChanged
        OP_Method = "LOGARITHMIC"
    End Sub

    Private Sub Box_Increment_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Box_Increment.ValueChanged
        ' The numeric test reads the displayed Text, while the stored number comes from Value.
        If IsNumeric(Box_Increment.Text) And Not IsNothing(Box_Increment.Value) Then
            OP_Increment = Convert.ToDouble(Box_Increment.Value)
            Obj_Error.SetError(Me.Box_Increment, "")
        Else
            Obj_Error.SetError(Me.Box_Increment, "This field cannot be blank and must be a valid number.")
        End If
    End Sub

    Private Sub Opt_Manual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_Manual.CheckedChanged
        OP_Method = "MANUAL"
    End Sub

    Private Sub Grd_Manual_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grd_Manual.CellContentClick

    End Sub

    Private Sub Cmd_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Continue.Click
        ' Closing does not reset any field, so earlier accepted values stay in place.
        Me.Close()
    End Sub

    Private Sub Opt_Optimize_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Opt_Optimize.CheckedChanged
        OP_Optimize = Opt_Optimize.Checked
    End Sub
End Class
