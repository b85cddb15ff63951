''' <summary>
''' The tab control, tab page and group box of the wizard: plain Windows Forms controls under the
''' names that the form's designer parts use.
''' </summary>
Public Class DratefenTabControl
    Inherits TabControl
End Class

Public Class DratefenTabPage
    Inherits TabPage
End Class

Public Class DratefenGroupBox
    Inherits GroupBox
End Class
