Partial Class SliceIO_Main
    Inherits System.Windows.Forms.Form

End Class
