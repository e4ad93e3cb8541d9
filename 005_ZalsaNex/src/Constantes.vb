Namespace Global.Com.Alvozo.Comunes

    ''' <summary>Constantes de la aplicación.</summary>
    Public NotInheritable Class Constantes

        ''' <summary>Niveles del menú de una auditoría según quien la ejecuta.</summary>
        Public Enum AplicacionEB
            AuditorOperativo = 8
        End Enum

    End Class

End Namespace
