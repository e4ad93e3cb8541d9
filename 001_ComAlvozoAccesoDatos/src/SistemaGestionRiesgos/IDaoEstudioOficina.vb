Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    Public Interface IDaoEstudioOficina

        ''' <summary>
        ''' Single read, returning DsEstudioOficina for one idEstudioOficina.
        ''' </summary>
        Function ConsultarNombresAreaYOficina(ByVal idEstudioOficina As Integer) As DsEstudioOficina

    End Interface
End Namespace
