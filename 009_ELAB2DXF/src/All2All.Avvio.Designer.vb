Partial Class All2All
    Inherits System.Windows.Forms.Form

End Class
