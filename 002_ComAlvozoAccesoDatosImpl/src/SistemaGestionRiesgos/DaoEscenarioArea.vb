Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Relation between the scenarios and the areas of a study (EscenarioArea). Its interface asks
    ''' for no member yet.
    ''' </summary>
    Public Class DaoEscenarioArea
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEscenarioArea

    End Class
End Namespace
