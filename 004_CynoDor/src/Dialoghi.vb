' The dialogs that the main window opens, to be written (issue 7).
Public Class Form2
    Inherits Form
End Class
Public Class Form5
    Inherits Form
End Class
Public Class Form6
    Inherits Form
End Class
Public Class RinumeraStazione
    Inherits Form
End Class
Public Class RinumeraRiga8
    Inherits Form
End Class
Public Class ImportaPuntiEstratto
    Inherits Form
End Class
Public Class CalcoloCelerimetrico
    Inherits Form
End Class
