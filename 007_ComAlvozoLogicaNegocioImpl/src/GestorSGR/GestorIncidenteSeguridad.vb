Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Namespace GestorSGR
    ''' <summary>
    ''' Incidentes de seguridad registrados para una amenaza del estudio.
    ''' </summary>
    Public Class GestorIncidenteSeguridad
        ''' <summary>
        ''' Shared slot for the single instance, filled on the first getInstance call.
        ''' </summary>
        Private Shared instance As GestorIncidenteSeguridad = Nothing

        ''' <summary>
        ''' Private so the class is reached only through getInstance.
        ''' </summary>
        Private Sub New()

        End Sub

        Public Shared Function getInstance() As GestorIncidenteSeguridad
            ' Created on the first call; later calls reuse the same object.
            If IsNothing(instance) Then
                instance = New GestorIncidenteSeguridad()
            End If
            Return instance
        End Function

        Public Function ConsultarIncidenteSeguridadPoridEstudioAmenaza(ByVal idEstudioAmenaza As Integer) As DsIncidenteSeguridad
            ' Returns the incidents of one study threat, straight from the DAO.
            Dim dao As IDaoIncidenteSeguridad = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoIncidenteSeguridad), IDaoIncidenteSeguridad)
            Return dao.ConsultarIncidenteSeguridadPoridEstudioAmenaza(idEstudioAmenaza)
        End Function

        Public Function CargarIncidenteSeguridad(ByVal idIncidenteSeguridad As Integer) As DsIncidenteSeguridad
            ' Loads one incident through the DAO's query by incident key.
            Dim dao As IDaoIncidenteSeguridad = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoIncidenteSeguridad), IDaoIncidenteSeguridad)
            Return dao.ConsultarIncidenteSeguridadPoridIncidenteSeguridad(idIncidenteSeguridad)
        End Function

        ''' <summary>
        ''' Una descripción repetida para la misma amenaza se rechaza, salvo que sea la del mismo
        ''' incidente que se está modificando.
        ''' </summary>
        Public Sub GuardarIncidenteSeguridad(ByVal incidenteSeguridad As DsIncidenteSeguridad)
            Dim dao As IDaoIncidenteSeguridad = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoIncidenteSeguridad), IDaoIncidenteSeguridad)
            ' Only the first row is validated, but the whole dataset goes to the DAO save. An
            ' empty table makes this index throw before any database work starts.
            Dim fila As DsIncidenteSeguridad.TblIncidenteSeguridadRow = incidenteSeguridad.TblIncidenteSeguridad(0)
            ' Looks up incidents with the same description under the same threat, outside any
            ' transaction.
            Dim encontrados As DsIncidenteSeguridad = dao.ConsultarIncidenteSeguridadPordescripcionIncidenteAndidEstudioAmenaza(fila.descripcionIncidente, fila.idEstudioAmenaza)
            If encontrados.TblIncidenteSeguridad.Count > 0 Then
                Dim idIncidente As Integer = 0
                ' A null key means a new incident, and it is compared as 0.
                If Not fila.IsidIncidenteSeguridadNull Then idIncidente = fila.idIncidenteSeguridad
                ' Only the first match is compared. Editing incident 7 passes when its description
                ' is found on incident 7. A new incident (key 0) whose description already belongs
                ' to incident 7 is rejected, because 7 <> 0.
                If encontrados.TblIncidenteSeguridad(0).idIncidenteSeguridad <> idIncidente Then
                    Dim elError As New ErrorLogicaNegocio()
                    Dim elException As New ExceptionLogicaNegocio()
                    ' The message is built from the resource format, with the rejected description
                    ' as its argument.
                    elError.Descripcion = String.Format(My.Resources.DescripcionErrores.IncidenteSeguridadExistePorDescripcion, fila.descripcionIncidente)
                    elException.agregarError(elError)
                    ' Thrown before the connection is taken, so a rejected save opens no
                    ' transaction.
                    Throw elException
                End If
            End If

            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Try
                ' The DAO save runs inside this transaction, and any exception rolls it back and
                ' is rethrown.
                db.BeginTran()
                dao.GuardarIncidenteSeguridad(incidenteSeguridad, db)
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
                Throw ex
            Finally
                ' Close runs on success and on failure alike.
                db.Close()
            End Try
        End Sub

        Public Sub EliminarIncidenteSeguridad(ByVal idIncidenteSeguridad As Integer)
            ' Deletes by key in its own transaction, with the same commit, rollback and close
            ' pattern as the save.
            Dim dao As IDaoIncidenteSeguridad = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoIncidenteSeguridad), IDaoIncidenteSeguridad)
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Try
                db.BeginTran()
                dao.EliminarIncidenteSeguridad(idIncidenteSeguridad, db)
                db.CommitTran()
            Catch ex As Exception
                db.RollbackTran()
                Throw ex
            Finally
                db.Close()
            End Try
        End Sub
    End Class
End Namespace
