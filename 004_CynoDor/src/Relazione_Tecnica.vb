' The dialog that edits temp\Relazione_Tecnica.txt, to be written (issue 6).
Public Class Relazione_Tecnica
    Inherits Form
End Class
