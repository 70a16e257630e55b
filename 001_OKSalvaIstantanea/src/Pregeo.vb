Namespace Pregeo
    ''' <summary>
    ''' The name under which the routines read and write the current picture: it is
    ''' Module1.Immagine itself, not a copy.
    ''' </summary>
    Module DecoMappa
        Public Property Immagine As Image
            Get
                Return Module1.Immagine
            End Get
            Set(value As Image)
                Module1.Immagine = value
            End Set
        End Property
    End Module
End Namespace
