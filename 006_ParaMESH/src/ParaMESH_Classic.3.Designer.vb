Partial Class ParaMESH_Classic
    Inherits System.Windows.Forms.Form

End Class
