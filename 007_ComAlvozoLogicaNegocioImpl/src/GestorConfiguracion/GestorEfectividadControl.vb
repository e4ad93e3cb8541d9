' Provides two read-only queries for control effectiveness data through one lazily created shared
' instance. Each call looks up the effectiveness data-access object from LocalizadorAccesoDatos
' and returns its dataset unchanged, with no checks and no transaction.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR

Namespace GestorConfiguracion

    Public Class GestorEfectividadControl
        Private Shared instance As GestorEfectividadControl = Nothing
        Private Sub New()
        End Sub

        ''' <summary>
        ''' The instance is created on the first call and the same one is returned afterwards;
        ''' because the constructor is private, this is the only way callers obtain it.
        ''' </summary>
        Public Shared Function getInstance() As GestorEfectividadControl
            If IsNothing(instance) Then
                instance = New GestorEfectividadControl()
            End If
            Return instance
        End Function

        Public Function ConsultarEfectividadControlPoridEfectividadControl(ByVal idEfectividadControl As Integer) As DsEfectividadControl
            Dim daoEfectividadControl As IDaoEfectividadControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEfectividadControl)
            Return daoEfectividadControl.ConsultarEfectividadControlPoridEfectividadControl(idEfectividadControl)
        End Function

        Public Function ConsultarEfectividadControl(ByVal idEmpresa As Integer) As DsEfectividadControl
            Dim daoEfectividadControl As IDaoEfectividadControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEfectividadControl)
            Return daoEfectividadControl.ConsultarEfectividadControl(idEmpresa)
        End Function

    End Class
End Namespace
