Imports Com.Alvozo.LogicaNegocio

Namespace SistemaGestionRiesgos
    ''' <summary>
    ''' Read-only efficiency lookups returning DsEficiencia. Only ConsultarRelacionBeneficioCosto
    ''' takes arguments, and it needs both a benefit id and a cost id.
    ''' </summary>
    Public Interface IDaoEficiencia

        Function ConsultarCostoControles() As DsEficiencia
        Function ConsultarBeneficioControles() As DsEficiencia
        Function ConsultarRelacionBeneficioCosto(ByVal idBeneficio As Integer, ByVal idCosto As Integer) As DsEficiencia

    End Interface
End Namespace
