Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Namespace GestorSGR
    ''' <summary>
    ''' Controles identificados para las amenazas del estudio (EstudioAmenazaControl) y su
    ''' aplicación en cada escenario de la amenaza.
    ''' </summary>
    Public Class GestorEstudioAmenazaControl
        ''' <summary>
        ''' Lazily created shared instance. There are no other fields, so no data is kept between
        ''' calls.
        ''' </summary>
        Private Shared instance As GestorEstudioAmenazaControl = Nothing

        Private Sub New()

        End Sub

        ''' <summary>
        ''' The first call creates the instance; later calls return the same one.
        ''' </summary>
        Public Shared Function getInstance() As GestorEstudioAmenazaControl
            If IsNothing(instance) Then
                instance = New GestorEstudioAmenazaControl()
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Borra los controles aplicados en los escenarios de la amenaza de la fila. Usa la
        ''' transacción de db, que no se cierra aquí.
        ''' </summary>
        Public Sub EliminarRelacionEstudioEscenarioAmenazaControl(ByVal fila As DsEstudioAmenazaControl.TblEstudioAmenazaControlRow, ByVal db As IDataBase)
            ' Two DAOs are needed: one to list the amenaza's escenarios and one to delete the
            ' controls applied in each of them.
            Dim daoEscenario As IDaoEstudioAmenazaEscenario = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaEscenario), IDaoEstudioAmenazaEscenario)
            Dim daoControlEscenario As IDaoEstudioEscenarioAmenazaControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioEscenarioAmenazaControl), IDaoEstudioEscenarioAmenazaControl)
            ' Only idEstudioAmenaza is read from fila. The query receives the same db as the
            ' deletes that follow.
            Dim escenarios As DsEstudioAmenazaEscenario = daoEscenario.ConsultarEscenariosAsociadosAmenazaPorIdEstudioAmenazaConDB(fila.idEstudioAmenaza, db)
            ' One delete call per escenario; if there are no escenarios, nothing is deleted.
            For Each escenario As DsEstudioAmenazaEscenario.TblEstudioAmenazaEscenarioRow In escenarios.TblEstudioAmenazaEscenario
                ' Only the escenario id is passed.
                daoControlEscenario.EliminarRelacionAmenazaControlEnEscenario(escenario.idEstudioAmenazaEscenario, db)
            Next
        End Sub

        ''' <summary>
        ''' Borra todos los controles de la amenaza y deja registrado el usuario que lo hizo. Usa
        ''' la transacción de db, que no se cierra aquí.
        ''' </summary>
        Public Sub EliminarRelacionEstudioAmenazaControl(ByVal idEstudioAmenaza As Integer, ByVal idUsuario As Integer, ByVal db As IDataBase)
            ' Both DAOs come from the service locator on each call.
            Dim dao As IDaoEstudioAmenazaControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl), IDaoEstudioAmenazaControl)
            Dim daoEstudioAmenaza As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
            ' The relations are removed first, then the amenaza is stamped with idUsuario.
            dao.EliminarRelacionesDeAmenazaConControles(idEstudioAmenaza, db)
            ' Called with the two ids only; db is not passed to it.
            daoEstudioAmenaza.ActualizarUsuarioDeEstudioAmenaza(idEstudioAmenaza, idUsuario)
        End Sub

        Public Function ConsultarControlesSeleccionadosPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl
            Dim dao As IDaoEstudioAmenazaControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl), IDaoEstudioAmenazaControl)
            ' Obtains its own db; the caller does not supply one.
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Try
                ' The DAO result is computed before Finally runs, so the dataset is returned after
                ' the connection has been closed.
                Return dao.ConsultarControlesSeleccionadosPorIdEstudioAmenaza(idEstudioAmenaza, db)
            Finally
                ' Runs whether the query succeeds or throws.
                db.Close()
            End Try
        End Function

        Public Function ConsultarControlesPorIdEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl
            Dim dao As IDaoEstudioAmenazaControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl), IDaoEstudioAmenazaControl)
            ' No db is passed here, unlike in ConsultarControlesSeleccionadosPorIdEstudioAmenaza.
            Return dao.ConsultarControlesDeAmenazaPorIdEstudioAmenaza(idEstudioAmenaza)
        End Function

        Public Function ConsultarExistenciaAmenazaEnEstudioAmenazaControl(ByVal idEstudioAmenaza As Integer) As DsEstudioAmenazaControl
            Dim dao As IDaoEstudioAmenazaControl = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaControl), IDaoEstudioAmenazaControl)
            ' Returns a dataset rather than a Boolean. The DAO result for idEstudioAmenaza is
            ' handed back without changes.
            Return dao.ConsultarExistenciaAmenazaEnEstudioAmenazaControl(idEstudioAmenaza)
        End Function
    End Class
End Namespace
