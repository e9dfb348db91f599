Partial Class MainFormDesign
    Inherits System.Windows.Forms.Form

End Class
