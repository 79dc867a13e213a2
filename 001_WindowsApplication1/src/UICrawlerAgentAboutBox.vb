' The Client's About box (002's UICrawlerClientAboutBox.vb, compiled in here), under the Agent's name.
Public Class UICrawlerAgentAboutBox
    Inherits UICrawlerClientAboutBox
End Class
