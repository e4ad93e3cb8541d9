' Business-layer manager for segments. Each method gets the segment data-access object from the
' service locator; the query methods return its results unchanged. Writes first check a business
' rule. Saving rejects a name that the same agent already uses for a different segment, and
' deleting is refused while any study still references the segment. The write itself then runs
' inside a transaction on a separate database object from the locator. A single shared instance is
' created on the first getInstance call and handed out after that.
Imports Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR
Imports Com.Alvozo.LogicaNegocio
Namespace GestorConfiguracion
Public Class GestorSegmento
    ''' <summary>
    ''' Holds the shared instance. The constructor is private, so callers can only obtain the object
    ''' through getInstance.
    ''' </summary>
    Private Shared instance As GestorSegmento = Nothing

    Private Sub New()

    End Sub

    Public Shared Function getInstance() As GestorSegmento
        If IsNothing(instance) Then
            instance = New GestorSegmento
        End If
        Return instance
    End Function

    ''' <summary>
    ''' Reads only the first row of TblSegmento for the agent id, the name and the segment id. The
    ''' duplicate check runs before any transaction is opened.
    ''' </summary>
    Public Sub GuardarSegmento(ByVal segmento As DsSegmento)


        Dim dao As IDaoSegmento = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoSegmento), IDaoSegmento)
        Dim ds As DsSegmento = dao.ConsultarSegmentoPoridAgenteAndnombreSegmento(segmento.TblSegmento(0).idAgente, segmento.TblSegmento(0).nombreSegmento)
        ' A conflict exists only when the found row belongs to another segment. For example, if
        ' segment 7 already owns the name and segment 9 is being saved, the exception carries the
        ' name. Saving segment 7 again counts as an update of itself and passes.
        If (ds.TblSegmento.Count > 0 AndAlso ds.TblSegmento(0).idSegmento <> segmento.TblSegmento(0).idSegmento) Then


            Dim _exception As New ExceptionLogicaNegocio()
            Dim _error As New ErrorLogicaNegocio
            _error.Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorSegmentoRepetido, segmento.TblSegmento(0).nombreSegmento)
            _exception.agregarError(_error)
            Throw _exception

        End If

        ' The save runs on its own transaction. Any failure rolls back and rethrows, and Finally
        ' closes the connection on both paths. The id returned by the data-access object is not
        ' used.
        Dim db As AccesoDatos.IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        Try
            db.BeginTran()
            Dim idusuarioNuevo As Integer = dao.GuardarSegmento(segmento, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function ConsultarSegmentoPoridSegmento(ByVal idSegmento As Integer) As DsSegmento
        Dim dao As IDaoSegmento = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoSegmento), IDaoSegmento)
        Return dao.ConsultarSegmentoPoridSegmento(idSegmento)
    End Function

    Public Function ConsultarSegmentoPoridAgente(ByVal idAgente As Integer) As DsSegmento
        Dim dao As IDaoSegmento = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoSegmento), IDaoSegmento)
        Return dao.ConsultarSegmentoPoridAgente(idAgente)
    End Function

    Public Function ConsultarSegmentoPoridAgenteAndnombreSegmento(ByVal idAgente As Integer, ByVal nombreSegmento As String) As DsSegmento
        Dim dao As IDaoSegmento = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoSegmento), IDaoSegmento)
        Return dao.ConsultarSegmentoPoridAgenteAndnombreSegmento(idAgente, nombreSegmento)
    End Function

    ''' <summary>
    ''' The study reference count comes from a second data-access object. Any positive count throws
    ''' with the segment id before a database object is even obtained.
    ''' </summary>
    Public Sub EliminarSegmento(ByVal id As Integer)
        Dim daoSegmento As IDaoSegmento = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoSegmento), IDaoSegmento)
        Dim daoEstudioSegmento As AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAgenteSegmento = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoEstudioAgenteSegmento), AccesoDatos.SistemaGestionRiesgos.IDaoEstudioAgenteSegmento)
        Dim result As Integer = daoEstudioSegmento.ContarSegmentoEnEstudioAmenazaSegmento(id)
        If (result > 0) Then
            Dim _exception As New ExceptionLogicaNegocio()
            Dim _error As New ErrorLogicaNegocio
            _error.Descripcion = String.Format(My.Resources.DescripcionErrores.EstudioTieneSegmento, id)
            _exception.agregarError(_error)
            Throw _exception
        End If
        Dim db As AccesoDatos.IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        Try
            ' Deletion is committed only if EliminarSegmento succeeds. Otherwise it is rolled
            ' back, the same exception is rethrown, and Finally always closes the connection.
            db.BeginTran()
            daoSegmento.EliminarSegmento(id, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw
        Finally
            db.Close()
        End Try
    End Sub

End Class
End Namespace
