' Business-layer manager for vulnerabilities scoped by company. Queries go straight to the
' vulnerability data-access object from the service locator. Saving checks that neither the
' description nor the code is already held by another vulnerability of the same company. Deleting
' is refused while any threat study references the vulnerability. Writes run in a transaction on a
' database object from the locator, are rolled back and rethrown on failure, and the connection is
' closed in every case. One shared instance is created lazily by getInstance.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Public Class GestorVulnerabilidades
    Private Shared instance As GestorVulnerabilidades = Nothing

    Private Sub New()

    End Sub

    Public Shared Function getInstance() As GestorVulnerabilidades
        If IsNothing(instance) Then
            instance = New GestorVulnerabilidades
        End If
        Return instance
    End Function

    Public Function ConsultarVulnerabilidadesPoridEmpresa(ByVal idEmpresa As Integer) As DsVulnerabilidad
        Dim dao As AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoVulnerabilidad), AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad)
        Return dao.ConsultarVulnerabilidadesPoridEmpresa(idEmpresa)
    End Function

    ''' <summary>
    ''' Matches on both the vulnerability id and the company. The DAO result is cast to
    ''' DsVulnerabilidad before it is returned.
    ''' </summary>
    Public Function BuscarVulnerabilidadPorIdentificador(ByVal idVulnerabilidad As Integer, ByVal idEmpresa As Integer) As DsVulnerabilidad
        Dim dao As AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoVulnerabilidad), AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad)
        Return CType(dao.ConsultarVulnerabilidadPoridVulnerabilidadAndPoridEmpresa(idVulnerabilidad, idEmpresa), DsVulnerabilidad)
    End Function

    ''' <summary>
    ''' This search uses a different DAO description query from the one GuardarVulnerabilidad uses
    ''' for its uniqueness check.
    ''' </summary>
    Public Function BuscarVulnerabilidadPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String) As DsVulnerabilidad
        Dim dao As AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoVulnerabilidad), AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad)
        Return dao.ConsultarVulnerabilidadPoridEmpresaAnddescripcionVulnerabilidad(idEmpresa, descripcion)
    End Function

    Public Function ConsultarVulnerabilidadPoridVulnerabilidad(ByVal idVulnerabilidad As Integer) As DsVulnerabilidad
        Dim dao As AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoVulnerabilidad), AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad)
        Return dao.ConsultarVulnerabilidadPoridVulnerabilidad(idVulnerabilidad)
    End Function

    ''' <summary>
    ''' Runs two uniqueness checks in order, description first and then code, and throws on the
    ''' first conflict. A record that clashes on both is therefore reported only for its
    ''' description. Both checks read the first TblVulnerabilidad row.
    ''' </summary>
    Public Sub GuardarVulnerabilidad(ByVal vulnerabilidad As DsVulnerabilidad)
        Dim dao As AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoVulnerabilidad), AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad)
        Dim ds As DsVulnerabilidad = dao.ConsultarVulnerabilidadPoridEmpresaAnddescripcionVulnerabilidadValidarNombre(vulnerabilidad.TblVulnerabilidad(0).idEmpresa, vulnerabilidad.TblVulnerabilidad(0).descripcionVulnerabilidad)
        ' A found row with the same id is the record itself being updated and passes. Only a
        ' different id conflicts.
        If (ds.TblVulnerabilidad.Count > 0 AndAlso ds.TblVulnerabilidad(0).idVulnerabilidad <> vulnerabilidad.TblVulnerabilidad(0).idVulnerabilidad) Then
            Dim _exception As New ExceptionLogicaNegocio()
            Dim _error As New ErrorLogicaNegocio
            _error.Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorVulnerabilidadRepetida, vulnerabilidad.TblVulnerabilidad(0).descripcionVulnerabilidad)
            _exception.agregarError(_error)
            Throw _exception
        End If

        ' ds is reused for the code lookup. For example, if vulnerability 4 already has the code
        ' being saved on vulnerability 6, the save throws with that code.
        ds = dao.ConsultarVulnerabilidadPoridEmpresaAndcodigo(vulnerabilidad.TblVulnerabilidad(0).idEmpresa, vulnerabilidad.TblVulnerabilidad(0).codigo)
        If (ds.TblVulnerabilidad.Count > 0 AndAlso ds.TblVulnerabilidad(0).idVulnerabilidad <> vulnerabilidad.TblVulnerabilidad(0).idVulnerabilidad) Then
            Dim _exception As New ExceptionLogicaNegocio()
            Dim _error As New ErrorLogicaNegocio
            _error.Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorCodigoVulnerabilidadRepetido, vulnerabilidad.TblVulnerabilidad(0).codigo)
            _exception.agregarError(_error)
            Throw _exception
        End If

        ' Reached only after both checks pass. The save is committed or rolled back and rethrown,
        ' the returned id is unused, and the connection is closed in Finally.
        Dim db As AccesoDatos.IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        Try
            db.BeginTran()
            Dim vulnerabilidadNueva As Integer = dao.GuardarVulnerabilidad(vulnerabilidad, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Sub EliminarVulnerabilidad(ByVal id As Integer)
        Dim dao As AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoVulnerabilidad), AccesoDatos.ConfiguracionElementoSGR.IDaoVulnerabilidad)
        ' Despite its name, id2 holds a count of threat-study references. Any positive value
        ' throws with the vulnerability id.
        Dim id2 As Integer = dao.ContarVulnerabilidadEnEstudioAmenazaVulnerabilidad(id)
        If (id2 > 0) Then
            Dim _exception As New ExceptionLogicaNegocio()
            Dim _error As New ErrorLogicaNegocio
            _error.Descripcion = String.Format(My.Resources.DescripcionErrores.VulnerabilidadExistenteEnEstudioAmenaza, id)
            _exception.agregarError(_error)
            Throw _exception
        End If
        ' The delete runs in its own transaction: it is rolled back and rethrown on failure, and
        ' the connection is always closed.
        Dim db As AccesoDatos.IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        Try
            db.BeginTran()
            dao.EliminarVulnerabilidad(id, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

End Class
