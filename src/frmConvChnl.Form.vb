Partial Class frmConvChnl
    Inherits System.Windows.Forms.Form

End Class
