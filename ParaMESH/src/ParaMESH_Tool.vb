''' <summary>
''' Contains functions to generate a simple tooltip form: a small window of textual
''' information (name, description, etc.) for display of information about a ParaMESH
''' object that the mouse has just passed over, or for inline stylized documentation as
''' an alternative to rich HTML documentation.
''' </summary>
Public Class ParaMESH_Tool

    ''' <summary>
    ''' The owner must be set before this form can take focus, because with no owner the call below
    ''' throws a NullReferenceException.
    ''' </summary>
    Private Sub ParaMESH_Tool_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' The purpose of this event is to cause the tool window to immediately give the
        ' focus to its owner (the document that launched it).  Therefore, the mouse cursor
        ' never shows that it is "over" the tool window.
        Owner.Focus()
    End Sub

End Class
