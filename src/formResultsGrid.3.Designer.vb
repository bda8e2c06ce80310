Partial Class formResultsGrid
    Inherits System.Windows.Forms.Form

End Class
