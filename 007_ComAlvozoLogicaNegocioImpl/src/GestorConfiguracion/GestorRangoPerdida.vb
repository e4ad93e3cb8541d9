Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR

Namespace GestorConfiguracion

    ''' <summary>
    ''' Rangos de pérdida (impacto) configurados por empresa.
    ''' </summary>
    Public Class GestorRangoPerdida
        ''' <summary>
        ''' Single shared instance, created lazily by getInstance; the class holds no other state.
        ''' </summary>
        Private Shared instance As GestorRangoPerdida = Nothing
        ''' <summary>
        ''' Private, so getInstance is the only way to get an instance.
        ''' </summary>
        Private Sub New()
        End Sub

        Public Shared Function getInstance() As GestorRangoPerdida
            If IsNothing(instance) Then
                instance = New GestorRangoPerdida()
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Carga un rango de pérdida por su identificador
        ''' </summary>
        Public Function CargarRango(ByVal idRango As Integer) As DsRangoPerdida
            ' The DAO is looked up from the locator on every call, and its dataset is returned as
            ' the DAO builds it.
            Dim daoRangoPerdida As IDaoRangoPerdida = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRangoPerdida)
            Return daoRangoPerdida.ConsultarRangoPerdidasPoridRango(idRango)
        End Function

    End Class
End Namespace
