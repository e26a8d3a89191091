Namespace Global.controles

    ''' <summary>
    ''' Botón de imagen de los controles de la aplicación.
    ''' </summary>
    Public Class BotonImagen
        Inherits ImageButton
    End Class

End Namespace
