Partial Class frmPedCurveCrescita
    Inherits System.Windows.Forms.Form

End Class
