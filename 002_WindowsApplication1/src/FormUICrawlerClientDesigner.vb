Partial Class FormUICrawlerClient
    Inherits System.Windows.Forms.Form

End Class
