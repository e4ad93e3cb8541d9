Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocioImpl.GestorConfiguracion
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.ConfiguracionEmpresa

''' <summary>
''' Clase de Lógica de Negocio Implementada para la configuración de la empresa: empresas, zonas,
''' áreas, cargos, funcionarios, correos, oficinas, procesos y usuarios.
''' </summary>
Public Class ConfiguracionEmpresa
    Implements IConfiguracionEmpresa

    ''' <summary>
    ''' Lanza la excepción de negocio con un solo error.
    ''' </summary>
    Private Shared Sub LanzarErrorNegocio(ByVal descripcion As String)
        ' Packs the message into a single ErrorLogicaNegocio inside a new ExceptionLogicaNegocio
        ' and throws it. Every business check below calls this before BeginTran, so when a check
        ' fails no transaction or connection from the IDataBase service has been opened yet.
        ' Nothing after the failing check runs, and the caller receives the exception carrying
        ' exactly one error.
        Dim excepcion As New ExceptionLogicaNegocio
        Dim [error] As New ErrorLogicaNegocio
        [error].Descripcion = descripcion
        excepcion.agregarError([error])
        Throw excepcion
    End Sub

#Region "Empresa"

    Public Function ConsultarEmpresa() As DsEmpresa.TblEmpresaDataTable Implements IConfiguracionEmpresa.ConsultarEmpresa
        ' Every empresa call in this region passes its arguments straight to the instance from
        ' GestorEmpresa.getInstance and returns its result unchanged. This class adds no
        ' validation or transaction of its own here, so any rules for empresas live in that
        ' gestor.
        Return GestorEmpresa.getInstance.ConsultarEmpresa()
    End Function

    Public Function GuardarEmpresa(ByVal empresa As DsEmpresa) As Object Implements IConfiguracionEmpresa.GuardarEmpresa
        Return GestorEmpresa.getInstance.GuardarEmpresa(empresa)
    End Function

    Public Sub ActualizarMetodo(ByVal IdEmpresa As Integer, ByVal idMetodo As Integer) Implements IConfiguracionEmpresa.ActualizarMetodo
        GestorEmpresa.getInstance.ActualizarMetodo(IdEmpresa, idMetodo)
    End Sub

    Public Function CargarEmpresa(ByVal IdEmpresa As Integer) As DsEmpresa Implements IConfiguracionEmpresa.CargarEmpresa
        Return GestorEmpresa.getInstance.CargarEmpresa(IdEmpresa)
    End Function

    Public Sub EliminarEmpresa(ByVal IdEmpresa As Integer) Implements IConfiguracionEmpresa.EliminarEmpresa
        GestorEmpresa.getInstance.EliminarEmpresa(IdEmpresa)
    End Sub

    Public Function ConsultarTipoEmpresasPoridTipoEmpresa(ByVal idTipoEmpresa As Integer) As DsTipoEmpresa Implements IConfiguracionEmpresa.ConsultarTipoEmpresasPoridTipoEmpresa
        Return GestorEmpresa.getInstance.ConsultarTipoEmpresasPoridTipoEmpresa(idTipoEmpresa)
    End Function

    Public Function ObtenerNombreMetodoPorEmpresa(ByVal IdEmpresa As Integer) As DsEmpresa Implements IConfiguracionEmpresa.ObtenerNombreMetodoPorEmpresa
        ' The interface member ObtenerNombreMetodoPorEmpresa maps onto the gestor's
        ' ObtenerNombreMetodoPorIdEmpresa. It takes the same empresa id and applies no extra
        ' logic.
        Return GestorEmpresa.getInstance.ObtenerNombreMetodoPorIdEmpresa(IdEmpresa)
    End Function

    Public Function ConsultarEmpresaE1() As DsEmpresa Implements IConfiguracionEmpresa.ConsultarEmpresaE1
        Return GestorEmpresa.getInstance.ConsultarEmpresaE1()
    End Function

#End Region

#Region "Sector Economico"

    Public Sub GuardarTipoEmpresa(ByVal tipoE As DsTipoEmpresa) Implements IConfiguracionEmpresa.GuardarTipoEmpresa
        ' Tipo de empresa and sector económico saves and lookups are also passed through to
        ' GestorEmpresa, with no checks in this class.
        GestorEmpresa.getInstance.GuardarTipoEmpresa(tipoE)
    End Sub

    Public Sub GuardarSectorEconomico(ByVal tipoE As DsSectorEconomico) Implements IConfiguracionEmpresa.GuardarSectorEconomico
        GestorEmpresa.getInstance.GuardarSectorEconomico(tipoE)
    End Sub

    Public Function CargarSectorEconomico(ByVal idSectorE As Integer) As DsSectorEconomico Implements IConfiguracionEmpresa.CargarSectorEconomico
        Return GestorEmpresa.getInstance.CargarSectorEconomico(idSectorE)
    End Function

    Public Function ConsultarSectorEconomico() As DsSectorEconomico Implements IConfiguracionEmpresa.ConsultarSectorEconomico
        Return GestorEmpresa.getInstance.ConsultarSectorEconomico()
    End Function

    Public Function ConsultarTipoEmpresa() As DsTipoEmpresa Implements IConfiguracionEmpresa.ConsultarTipoEmpresa
        Return GestorEmpresa.getInstance.ConsultarTipoEmpresa()
    End Function

#End Region

#Region "Macroprocesos"

    Public Function ConsultarMacroprocesos(ByVal IdEmpresa As Integer) As DsMacroproceso Implements IConfiguracionEmpresa.ConsultarMacroprocesos
        ' From here on, most methods get their DAO from LocalizadorAccesoDatos on each call rather
        ' than holding it in a field, so this class keeps no state between calls. Read-only
        ' queries like this one run without an explicit IDataBase transaction.
        Dim dao As IDaoMacroproceso = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoMacroproceso)
        Return dao.ConsultarMacroprocesosPoridEmpresa(IdEmpresa)
    End Function

    Public Function ObtenerTipoMacroproceso(ByVal idEmpresa As Integer) As DsTipoMacroproceso.TblTipoMacroprocesoDataTable Implements IConfiguracionEmpresa.ObtenerTipoMacroproceso
        ' Tipo de macroproceso operations, including EliminarTipoProceso below, are delegated
        ' whole to the GestorTipoProceso instance.
        Return GestorTipoProceso.getInstance.ObtenerTipoMacroproceso(idEmpresa)
    End Function

    Public Function CargarTipoMacroproceso(ByVal IdTipoMacroproceso As Integer) As DsTipoMacroproceso Implements IConfiguracionEmpresa.CargarTipoMacroproceso
        Return GestorTipoProceso.getInstance.CargarTipoMacroproceso(IdTipoMacroproceso)
    End Function

    Public Sub GuardarTipoMacroproceso(ByVal zona As DsTipoMacroproceso) Implements IConfiguracionEmpresa.GuardarTipoMacroproceso
        GestorTipoProceso.getInstance.GuardarTipoMacroproceso(zona)
    End Sub

    Public Sub EliminarTipoProceso(ByVal idTipoProceso As Integer) Implements IConfiguracionEmpresa.EliminarTipoProceso
        GestorTipoProceso.getInstance.EliminarTipoProceso(idTipoProceso)
    End Sub

    ''' <summary>
    ''' La descripción del macroproceso no se repite dentro de la empresa.
    ''' </summary>
    Public Sub GuardarMacroproceso(ByVal macroproceso As DsMacroproceso) Implements IConfiguracionEmpresa.GuardarMacroproceso
        Dim dao As IDaoMacroproceso = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoMacroproceso)
        ' Only the first row of the incoming dataset is validated, and it is the one whose
        ' IDEMPRESA and description drive the duplicate query. A dataset with an empty
        ' TblMacroproceso fails at this index before any query runs.
        Dim fila As DsMacroproceso.TblMacroprocesoRow = macroproceso.TblMacroproceso(0)
        Dim ds As DsMacroproceso = dao.ConsultarMacroprocesosPoridEmpresaAnddescripcionMacroproceso(fila.IDEMPRESA, fila.DESCRIPCIONMACROPROCESO)
        ' A match that is the same record being edited is allowed. For example, saving
        ' IDMACROPROCESO 4 as "Ventas" when the query returns row 4 passes. If the query returns
        ' row 9, the save is rejected. Only the first returned row is compared, and a new row is
        ' rejected whenever any other macroproceso in the empresa already has that description.
        If ds.TblMacroproceso.Count > 0 AndAlso ds.TblMacroproceso(0).IDMACROPROCESO <> fila.IDMACROPROCESO Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorMacroprocesoRepetido, fila.DESCRIPCIONMACROPROCESO))
        End If

        ' The save pattern used throughout this class is: open a transaction on a fresh IDataBase,
        ' let the DAO write through that handle, then commit. Because the DAO receives db, its
        ' writes join this transaction.
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.GuardarMacroproceso(macroproceso, db)
            db.CommitTran()
        Catch ex As Exception
            ' On any exception the transaction is rolled back before the exception is rethrown, so
            ' a partial write is not kept and the caller still sees the failure.
            db.RollbackTran()
            Throw ex
        Finally
            ' Finally closes the connection on both the commit path and the rollback path.
            db.Close()
        End Try
    End Sub

    Public Function CargarMacroproceso(ByVal IdMacroproceso As Integer) As DsMacroproceso Implements IConfiguracionEmpresa.CargarMacroproceso
        Dim dao As IDaoMacroproceso = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoMacroproceso)
        Return dao.ConsultarMacroprocesosPoridMacroproceso(IdMacroproceso)
    End Function

    ''' <summary>
    ''' No se elimina un macroproceso que ya usa algún estudio.
    ''' </summary>
    Public Sub EliminarMacroproceso(ByVal IdMacroproceso As Integer) Implements IConfiguracionEmpresa.EliminarMacroproceso
        Dim dao As IDaoMacroproceso = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoMacroproceso)
        ' The usage count runs before the transaction is opened. A macroproceso referenced by one
        ' or more estudios is refused with its id in the message, and only an unused one reaches
        ' the delete.
        If dao.ContarMacroprocesoEnEstudio(IdMacroproceso) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorEliminacionMacroproceso, IdMacroproceso))
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarMacroproceso(IdMacroproceso, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

#End Region

#Region "Zonas Geograficas"

    Public Function ConsultarZonas(ByVal IdEmpresa As Integer) As DsZonaGeografica Implements IConfiguracionEmpresa.ConsultarZonas
        ' Zona lookups by empresa and by id are plain DAO reads with no transaction.
        Dim dao As IDaoZonaGeografica = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoZonaGeografica)
        Return dao.ConsultarZonaGeograficasPoridEmpresa(IdEmpresa)
    End Function

    Public Function CargarZona(ByVal IdZona As Integer) As DsZonaGeografica Implements IConfiguracionEmpresa.CargarZona
        Dim dao As IDaoZonaGeografica = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoZonaGeografica)
        Return dao.ConsultarZonaGeograficasPoridZona(IdZona)
    End Function

    ''' <summary>
    ''' El nombre de la zona, y el código cuando lo tiene, no se repiten dentro de la empresa.
    ''' </summary>
    Public Sub GuardarZona(ByVal zona As DsZonaGeografica) Implements IConfiguracionEmpresa.GuardarZona
        Dim dao As IDaoZonaGeografica = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoZonaGeografica)
        Dim fila As DsZonaGeografica.TblZonaGeograficaRow = zona.TblZonaGeografica(0)
        ' The name check is scoped to fila.idEmpresa, so two empresas may each have a zona with
        ' the same name.
        Dim ds As DsZonaGeografica = dao.ConsultarZonaGeograficasPoridEmpresaAndnombreZona(fila.idEmpresa, fila.nombreZona)
        ' This uses the same rule as the other saves: a hit on the zona's own idZona is an edit
        ' and passes, while a hit on any other idZona throws ErrorZonaRepetida with the name.
        If ds.TblZonaGeografica.Count > 0 AndAlso ds.TblZonaGeografica(0).idZona <> fila.idZona Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorZonaRepetida, fila.nombreZona))
        End If
        ' The code check runs only when codigo is present and not empty. Zonas without a code are
        ' never compared, so any number of them may share a blank code, while a non-empty code
        ' must be unique within the empresa.
        If Not fila.IscodigoNull AndAlso fila.codigo <> "" Then
            ds = dao.ConsultarZonaPoridEmpresaAndCodigo(fila.idEmpresa, fila.codigo)
            If ds.TblZonaGeografica.Count > 0 AndAlso ds.TblZonaGeografica(0).idZona <> fila.idZona Then
                LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ZonaExistePorConsultarZonaPorCodigoAndidEmpresa, fila.codigo))
            End If
        End If

        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            ' Both checks have already passed by this point, and the zona dataset is written
            ' inside the transaction.
            dao.GuardarZonaGeografica(zona, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' No se elimina una zona que tiene oficinas.
    ''' </summary>
    Public Sub EliminarZonaGeografica(ByVal idZona As Integer) Implements IConfiguracionEmpresa.EliminarZonaGeografica
        Dim dao As IDaoZonaGeografica = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoZonaGeografica)
        ' A zona that still has one or more oficinas pointing at it is refused. Oficinas must be
        ' moved or removed first through the oficina methods.
        If dao.ContarZonaGeograficaEnOficina(idZona) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorEliminacionZona, idZona))
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarZonaGeografica(idZona, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

#End Region

#Region "Estimacion-Empresa.Metodo"

    Public Function CargarMetodo(ByVal IdMetodo As Integer) As DsMetodoEvaluacion Implements IConfiguracionEmpresa.CargarMetodo
        ' Método de evaluación lookups: CargarMetodo reads one method by id, and ObtenerMetodo
        ' below returns whatever set the DAO's ObtenerMetodo produces.
        Dim dao As IDaoMetodoEvaluacion = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoMetodoEvaluacion)
        Return dao.ConsultarMetodoEvaluacionPoridMetodo(IdMetodo)
    End Function

    Public Function ObtenerMetodo() As DsMetodoEvaluacion Implements IConfiguracionEmpresa.ObtenerMetodo
        Dim dao As IDaoMetodoEvaluacion = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoMetodoEvaluacion)
        Return dao.ObtenerMetodo()
    End Function

#End Region

#Region "Areas Organizacionales"

    Public Function ConsultarAreas(ByVal IdEmpresa As Integer) As DsAreaOrganizacional Implements IConfiguracionEmpresa.ConsultarAreas
        ' Area lookups by empresa and by id are direct DAO reads.
        Dim dao As IDaoAreaOrganizacional = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAreaOrganizacional)
        Return dao.ConsultarAreaOrganizacionalPoridEmpresa(IdEmpresa)
    End Function

    Public Function CargarAreaOrganizacional(ByVal IdArea As Integer) As DsAreaOrganizacional Implements IConfiguracionEmpresa.CargarAreaOrganizacional
        Dim dao As IDaoAreaOrganizacional = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAreaOrganizacional)
        Return dao.ConsultarAreaOrganizacionalPoridArea(IdArea)
    End Function

    ''' <summary>
    ''' El nombre del área, y el código cuando lo tiene, no se repiten dentro de la empresa. Un área
    ''' sin oficinas queda con su oficina ficticia (creadaPorUsuario = False) en la zona del área.
    ''' </summary>
    Public Function GuardarAreaOrganizacional(ByVal area As DsAreaOrganizacional) As Integer Implements IConfiguracionEmpresa.GuardarAreaOrganizacional
        Dim dao As IDaoAreaOrganizacional = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAreaOrganizacional)
        Dim fila As DsAreaOrganizacional.TblAreaOrganizacionalRow = area.TblAreaOrganizacional(0)
        ' The area name must be unique within fila.idEmpresa. The first row of the incoming
        ' dataset is the one checked and later used for the oficina ficticia.
        Dim ds As DsAreaOrganizacional = dao.ConsultarAreaOrganizacionalPoridEmpresaAndnombreArea(fila.idEmpresa, fila.nombreArea)
        ' Example: editing idArea 3 named "Compras" passes if the query returns idArea 3. It fails
        ' if the query returns idArea 8, because another area already holds the name.
        If ds.TblAreaOrganizacional.Count > 0 AndAlso ds.TblAreaOrganizacional(0).idArea <> fila.idArea Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.AreaOrganizacionalExistePorConsultarAreaOrganizacionalPoridEmpresaAndnombreArea, fila.nombreArea))
        End If
        ' The code uniqueness check is skipped for a null or empty codigo, as in the other saves.
        If Not fila.IscodigoNull AndAlso fila.codigo <> "" Then
            ds = dao.ConsultarAreaPoridEmpresaAndCodigo(fila.idEmpresa, fila.codigo)
            If ds.TblAreaOrganizacional.Count > 0 AndAlso ds.TblAreaOrganizacional(0).idArea <> fila.idArea Then
                LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.AreaOrganizacionalExistePorConsultarAreaOrganizacionalPorCodigoAndidEmpresa, fila.codigo))
            End If
        End If

        ' idArea receives the id the DAO returns from the save, and the whole method returns that
        ' value. For an edit it is whatever the DAO reports for the saved row.
        Dim idArea As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            ' The area is saved first, inside the transaction, so the id it returns can be stamped
            ' on the oficina ficticia written in the same transaction.
            idArea = dao.GuardarAreaOrganizacional(area, db)
            ' The oficina ficticia is created only when tieneOficinas is explicitly False. A null
            ' tieneOficinas or True skips this block entirely, and no ficticia is added or
            ' removed.
            If Not fila.IstieneOficinasNull AndAlso fila.tieneOficinas = False Then
                Dim daoOficina As IDaoOficina = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoOficina)
                ' Existence is queried through db, so it sees rows written earlier in this same
                ' transaction. At most one ficticia is created per save, and saving an area again
                ' when one already exists adds nothing.
                If daoOficina.ConsultarExistenciaDeOficinaFicticiaPorIdArea(idArea, db).TblOficina.Count = 0 Then
                    Dim oficina As New DsOficina
                    Dim filaOficina As DsOficina.TblOficinaRow = oficina.TblOficina.NewTblOficinaRow
                    ' idOficina 0 marks a new oficina row for the DAO.
                    filaOficina.idOficina = 0
                    filaOficina.idArea = idArea
                    ' The ficticia takes the area's zona only when idZona is set and greater than
                    ' 0. Otherwise idZona is left unset on the new row.
                    If Not fila.IsidZonaNull AndAlso fila.idZona > 0 Then
                        filaOficina.idZona = fila.idZona
                    End If
                    ' Both the name and the description of the ficticia are copied from the area
                    ' name. Renaming the area later does not rename an existing ficticia, because
                    ' this block only runs when none exists.
                    filaOficina.nombreOficina = fila.nombreArea
                    filaOficina.descripcionOficina = fila.nombreArea
                    ' creadaPorUsuario = False is what distinguishes this row from oficinas
                    ' entered by users. ConsultarExistenciaDeOficinaFicticiaPorIdArea and
                    ' ConsultarOficinasRealesYFicticias rely on that distinction.
                    filaOficina.creadaPorUsuario = False
                    oficina.TblOficina.AddTblOficinaRow(filaOficina)
                    daoOficina.GuardarOficina(oficina, db)
                End If
            End If
            ' The area and its ficticia commit together. If writing the oficina throws, the
            ' rollback also undoes the area save.
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
        ' The id is returned only after a successful commit. Any failure has already been
        ' rethrown.
        Return idArea
    End Function

    ''' <summary>
    ''' No se elimina un área que usa algún estudio, ni una que tiene cargos u oficinas del usuario.
    ''' Antes de borrarla se deja el usuario que la elimina, y se borra su oficina ficticia.
    ''' </summary>
    Public Sub EliminarAreaOrganizacional(ByVal IdArea As Integer, ByVal idUsuario As Integer) Implements IConfiguracionEmpresa.EliminarAreaOrganizacional
        Dim dao As IDaoAreaOrganizacional = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAreaOrganizacional)
        Dim daoCargo As IDaoCargo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCargo)
        Dim daoOficina As IDaoOficina = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoOficina)
        ' The three refusals are checked in order: use in estudios, then cargos, then oficinas.
        ' The first one that holds is the only error reported.
        If dao.ContarAreaOrganizacionalEnEstudioArea(IdArea) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.AreaOrganizacionalExistenteEnEstudioArea, IdArea))
        End If
        ' Any cargo whose idArea is this area blocks the delete, so cargos have to be removed
        ' first with EliminarCargo.
        If daoCargo.ConsultarCargoPoridArea(IdArea).TblCargo.Count > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.AreaOrganizacionalTieneCargos, IdArea))
        End If
        ' ConsultarOficinasPoridArea is the query used to decide whether user oficinas exist. The
        ' ficticia is handled separately below by ConsultarExistenciaDeOficinaFicticiaPorIdArea,
        ' so this check and the later deletion use different DAO queries.
        If daoOficina.ConsultarOficinasPoridArea(IdArea).TblOficina.Count > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.AreaOrganizacionalTieneOficinas, IdArea))
        End If

        ' The eliminating user is recorded before BeginTran, and the db handle is not passed to
        ' this call, so it runs as its own DAO call ahead of the transactional delete below.
        dao.ActualizarUsuarioParaEliminacionDeArea(IdArea, idUsuario)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            ' Every row the ficticia query returns through db is deleted before the area. If there
            ' are none, the loop does nothing and the area delete still runs.
            For Each ficticia As DsOficina.TblOficinaRow In daoOficina.ConsultarExistenciaDeOficinaFicticiaPorIdArea(IdArea, db).TblOficina
                daoOficina.EliminarOficina(ficticia.idOficina, db)
            Next
            ' The area is deleted last, after its ficticias, all within one transaction. A failure
            ' at any step rolls back the oficina deletions as well.
            dao.EliminarAreaOrganizacional(IdArea, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function BuscarAreaPorIdentificador(ByVal idArea As Integer, ByVal idEmpresa As Integer) As DsAreaOrganizacional Implements IConfiguracionEmpresa.BuscarAreaPorIdentificador
        ' This lookup is scoped to the empresa, so an idArea belonging to another empresa is not
        ' found through it.
        Dim dao As IDaoAreaOrganizacional = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAreaOrganizacional)
        Return dao.ConsultarAreaOrganizacionalPoridAreaAndPoridEmpresa(idArea, idEmpresa)
    End Function

    Public Function BuscarAreaPorNombre(ByVal nombre As String, ByVal idEmpresa As Integer) As DsAreaOrganizacional Implements IConfiguracionEmpresa.BuscarAreaPorNombre
        ' Name lookup within one empresa. It is separate from the duplicate check in
        ' GuardarAreaOrganizacional, which uses its own DAO query.
        Dim dao As IDaoAreaOrganizacional = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAreaOrganizacional)
        Return dao.ConsultarAreaOrganizacionalPornombreAreaAndPoridEmpresa(nombre, idEmpresa)
    End Function

#End Region

#Region "Cargos"

    Public Function ConsultarCargos(ByVal IdEmpresa As Integer) As DsCargo Implements IConfiguracionEmpresa.ConsultarCargos
        ' Cargo lookups by empresa and by area are plain reads. ConsultarCargoPoridArea is also
        ' the query EliminarAreaOrganizacional uses to decide whether an area has cargos.
        Dim dao As IDaoCargo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCargo)
        Return dao.ConsultarCargoPoridEmpresa(IdEmpresa)
    End Function

    Public Function ConsultarCargoPoridArea(ByVal idArea As Integer) As DsCargo Implements IConfiguracionEmpresa.ConsultarCargoPoridArea
        Dim dao As IDaoCargo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCargo)
        Return dao.ConsultarCargoPoridArea(idArea)
    End Function

    ''' <summary>
    ''' No se elimina un cargo que tiene funcionarios.
    ''' </summary>
    Public Sub EliminarCargo(ByVal idCargo As Integer) Implements IConfiguracionEmpresa.EliminarCargo
        Dim dao As IDaoCargo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCargo)
        ' A cargo assigned to one or more funcionarios is refused, and only a cargo no funcionario
        ' uses can be deleted.
        If dao.ContarCargoEnFuncionario(idCargo) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.CargoExistenteEnFuncionario, idCargo))
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarCargo(idCargo, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function BuscarCargoPorIdentificador(ByVal idCargo As Integer, ByVal idEmpresa As Integer) As DsCargo Implements IConfiguracionEmpresa.BuscarCargoPorIdentificador
        ' The lookup is restricted to both idCargo and idEmpresa, so a cargo from another empresa
        ' returns no row.
        Dim dao As IDaoCargo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCargo)
        Return dao.ConsultarCargoPoridCargoAndidEmpresa(idCargo, idEmpresa)
    End Function

    Public Function BuscarCargoPorNombre(ByVal nombre As String, ByVal idEmpresa As Integer) As DsCargo Implements IConfiguracionEmpresa.BuscarCargoPorNombre
        Dim dao As IDaoCargo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCargo)
        ' The name search goes through the DAO method
        ' ConsultarAreaOrganizacionalPornombreCargoAndPoridEmpresa on IDaoCargo, scoped to the
        ' given empresa.
        Return dao.ConsultarAreaOrganizacionalPornombreCargoAndPoridEmpresa(nombre, idEmpresa)
    End Function

    Public Function CargarCargo(ByVal idCargo As Integer) As DsCargo Implements IConfiguracionEmpresa.CargarCargo
        Dim dao As IDaoCargo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCargo)
        Return dao.ConsultarCargoPoridCargo(idCargo)
    End Function

    ''' <summary>
    ''' El nombre del cargo no se repite en la misma área, ni su código, cuando lo tiene, en la
    ''' empresa.
    ''' </summary>
    Public Sub Guardarcargo(ByVal cargo As DsCargo) Implements IConfiguracionEmpresa.Guardarcargo
        Dim dao As IDaoCargo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCargo)
        Dim fila As DsCargo.TblCargoRow = cargo.TblCargo(0)
        ' Name uniqueness is checked per empresa and area. For example, "Analista" may exist in
        ' idArea 2 and idArea 5 of the same empresa, but a second "Analista" in area 2 with a
        ' different idCargo is rejected.
        Dim ds As DsCargo = dao.ConsultarCargoPoridEmpresaAndidAreaAndnombreCargo(fila.idEmpresa, fila.idArea, fila.nombreCargo)
        If ds.TblCargo.Count > 0 AndAlso ds.TblCargo(0).idCargo <> fila.idCargo Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.CargoExistePorConsultarCargoPoridEmpresaAndidAreaAndnombreCargo, fila.nombreCargo))
        End If
        ' The code, unlike the name, is unique across the whole empresa regardless of area. It is
        ' only checked when it is non-null and non-empty.
        If Not fila.IscodigoNull AndAlso fila.codigo <> "" Then
            ds = dao.ConsultarCargoPoridEmpresaAndCodigo(fila.idEmpresa, fila.codigo)
            If ds.TblCargo.Count > 0 AndAlso ds.TblCargo(0).idCargo <> fila.idCargo Then
                LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.CargoExistePorConsultarCargoPoridEmpresaAndCodigo, fila.codigo))
            End If
        End If

        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            ' The cargo is written only after both checks have passed.
            dao.GuardarCargo(cargo, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

#End Region

#Region "Funcionarios"

    Public Function ConsultarFuncionarios(ByVal IdEmpresa As Integer) As DsFuncionario Implements IConfiguracionEmpresa.ConsultarFuncionarios
        ' Returns every funcionario of the empresa via the DAO, with no filtering here.
        Dim dao As IDaoFuncionario = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFuncionario)
        Return dao.ConsultarFuncionarioPoridEmpresa(IdEmpresa)
    End Function

    ''' <summary>
    ''' El nombre del funcionario, y su código cuando lo tiene, no se repiten en la empresa. El
    ''' correo que llega con él se guarda en la misma transacción, ligado al funcionario guardado.
    ''' Retorna el identificador del funcionario.
    ''' </summary>
    Public Function GuardarFuncionario(ByVal funcionario As DsFuncionario, ByVal correo As DsCorreo) As Object Implements IConfiguracionEmpresa.GuardarFuncionario
        Dim dao As IDaoFuncionario = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFuncionario)
        Dim daoCorreo As IDaoCorreo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCorreo)
        Dim fila As DsFuncionario.TblFuncionarioRow = funcionario.TblFuncionario(0)
        ' The duplicate-name query used for saving is
        ' ConsultarFuncionarioPornombreFuncionarioAndidEmpresaParaGuardar, which is distinct from
        ' the one BuscarFuncionarioPorNombre uses below. A hit on a different idFuncionario
        ' throws.
        Dim ds As DsFuncionario = dao.ConsultarFuncionarioPornombreFuncionarioAndidEmpresaParaGuardar(fila.nombreFuncionario, fila.idEmpresa)
        If ds.TblFuncionario.Count > 0 AndAlso ds.TblFuncionario(0).idFuncionario <> fila.idFuncionario Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorNombreFuncionarioRepetido, fila.nombreFuncionario))
        End If
        ' The funcionario code must be unique within the empresa when one is given. A null or
        ' empty code is not checked.
        If Not fila.IscodigoNull AndAlso fila.codigo <> "" Then
            ds = dao.ConsultarFuncionarioPorCodigoFuncionarioAndidEmpresa(fila.codigo, fila.idEmpresa)
            If ds.TblFuncionario.Count > 0 AndAlso ds.TblFuncionario(0).idFuncionario <> fila.idFuncionario Then
                LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorCodigoFuncionarioRepetido, fila.codigo))
            End If
        End If
        ' The correo check runs only for a funcionario that already has an id above 0, and only
        ' against that funcionario's own correos. A first save with idFuncionario 0 skips it.
        ' Example: funcionario 7 already owns idCorreo 12 with the same address; sending a new
        ' correo with idCorreo 0 fails, while resending idCorreo 12 passes.
        If Not IsNothing(correo) AndAlso correo.TblCorreo.Count > 0 AndAlso fila.idFuncionario > 0 Then
            Dim correos As DsCorreo = daoCorreo.ConsultarCorreoPordireccionCorreoAndidFuncionario(correo.TblCorreo(0).direccionCorreo, fila.idFuncionario)
            If correos.TblCorreo.Count > 0 AndAlso correos.TblCorreo(0).idCorreo <> correo.TblCorreo(0).idCorreo Then
                LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorCorreoRepetido, correo.TblCorreo(0).direccionCorreo))
            End If
        End If

        Dim idFuncionario As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            ' The funcionario is saved first so its returned id can be set on the correo before
            ' the correo is written.
            idFuncionario = dao.GuardarFuncionario(funcionario, db)
            If Not IsNothing(correo) AndAlso correo.TblCorreo.Count > 0 Then
                ' The correo row's idFuncionario is overwritten with the saved id, which links a
                ' correo sent for a new funcionario to the id just created. This mutates the
                ' caller's DsCorreo. Only TblCorreo(0) is relinked.
                correo.TblCorreo(0).idFuncionario = idFuncionario
                ' The correo is written through the same db, so the funcionario and correo commit
                ' or roll back together.
                daoCorreo.GuardarCorreo(correo, db)
            End If
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
        ' The returned value is the id from dao.GuardarFuncionario, typed as Integer but returned
        ' as Object.
        Return idFuncionario
    End Function

    Public Function ConsultarFuncionario(ByVal IdFuncionario As Integer) As DsFuncionario Implements IConfiguracionEmpresa.ConsultarFuncionario
        ' ConsultarFuncionario and BuscarFuncionarioPorIdentificador both call
        ' ConsultarFuncionarioPoridFuncionario with the same id and return the same result.
        Dim dao As IDaoFuncionario = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFuncionario)
        Return dao.ConsultarFuncionarioPoridFuncionario(IdFuncionario)
    End Function

    Public Function BuscarFuncionarioPorIdentificador(ByVal idFuncionario As Integer) As DsFuncionario Implements IConfiguracionEmpresa.BuscarFuncionarioPorIdentificador
        Dim dao As IDaoFuncionario = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFuncionario)
        Return dao.ConsultarFuncionarioPoridFuncionario(idFuncionario)
    End Function

    Public Function BuscarFuncionarioPorNombre(ByVal nombreFuncionario As String, ByVal idEmpresa As Integer) As DsFuncionario Implements IConfiguracionEmpresa.BuscarFuncionarioPorNombre
        Dim dao As IDaoFuncionario = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFuncionario)
        Return dao.ConsultarFuncionarioPornombreFuncionarioAndidEmpresa(nombreFuncionario, idEmpresa)
    End Function

    ''' <summary>
    ''' No se elimina un funcionario que tiene correos o acciones de tratamiento, como supervisor o
    ''' como ejecutor. Sus alertas se borran con él.
    ''' </summary>
    Public Sub EliminarFuncionario(ByVal idFuncionario As Integer) Implements IConfiguracionEmpresa.EliminarFuncionario
        Dim dao As IDaoFuncionario = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFuncionario)
        ' A funcionario with any correo is refused, so correos have to be removed with
        ' EliminarCorreo before the funcionario can be deleted.
        If dao.ContarFuncionarioEnCorreo(idFuncionario) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.FuncionarioTieneCorreo, idFuncionario))
        End If
        ' Appearing in acciones de tratamiento either as supervisor or as ejecutor blocks the
        ' delete. OrElse skips the ejecutor count once the supervisor count is already above 0.
        If dao.ContarFuncionarioSupervisorEnAccionTratamiento(idFuncionario) > 0 OrElse dao.ContarFuncionarioEjecutorEnAccionTratamiento(idFuncionario) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.FuncionarioTieneAcciones, idFuncionario))
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            ' Alerts are read through db inside the transaction, so they are found and removed in
            ' the same unit of work as the funcionario.
            Dim alertas As DsAlerta = dao.ConsultarAlertasPorIdFuncionario(idFuncionario, db)
            ' Only the first table of DsAlerta is walked. Each row must carry an
            ' idAlertaFuncionario value convertible by CInt, or the loop throws and everything
            ' rolls back.
            For Each alerta As DataRow In alertas.Tables(0).Rows
                dao.EliminarAlerta(CInt(alerta("idAlertaFuncionario")), db)
            Next
            ' The funcionario row is deleted only after all of its alerts. A failure on any alert
            ' leaves the funcionario in place.
            dao.EliminarFuncionario(idFuncionario, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function ConsultarFuncionariosPorIdCargo(ByVal idCargo As Integer) As DsFuncionario Implements IConfiguracionEmpresa.ConsultarFuncionariosPorIdCargo
        ' Funcionario lookups by cargo, by area and by correo id are direct DAO reads with no
        ' checks.
        Dim dao As IDaoFuncionario = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFuncionario)
        Return dao.ConsultarFuncionariosPorIdCargo(idCargo)
    End Function

    Public Function consultarFuncionariosPorArea(ByVal idArea As Integer) As DsFuncionario Implements IConfiguracionEmpresa.consultarFuncionariosPorArea
        Dim dao As IDaoFuncionario = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFuncionario)
        Return dao.ConsultarFuncionariosPorArea(idArea)
    End Function

    Public Function ObtenerNombreFuncionarioPorIdCorreo(ByVal idCorreo As Integer) As DsFuncionario Implements IConfiguracionEmpresa.ObtenerNombreFuncionarioPorIdCorreo
        Dim dao As IDaoFuncionario = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFuncionario)
        Return dao.ObtenerNombreFuncionarioPoridCorreo(idCorreo)
    End Function

#End Region

#Region "Funcionario-Correo"

    ''' <summary>
    ''' La dirección no se repite para el mismo funcionario. Retorna el identificador del correo.
    ''' </summary>
    Public Function GuardarCorreo(ByVal correo As DsCorreo) As Object Implements IConfiguracionEmpresa.GuardarCorreo
        Dim dao As IDaoCorreo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCorreo)
        Dim fila As DsCorreo.TblCorreoRow = correo.TblCorreo(0)
        ' The address only has to be unique within one funcionario's correos, so two funcionarios
        ' may share an address. A match on the same idCorreo counts as an edit and passes.
        Dim ds As DsCorreo = dao.ConsultarCorreoPordireccionCorreoAndidFuncionario(fila.direccionCorreo, fila.idFuncionario)
        If ds.TblCorreo.Count > 0 AndAlso ds.TblCorreo(0).idCorreo <> fila.idCorreo Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorCorreoRepetido, fila.direccionCorreo))
        End If

        Dim idCorreo As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            ' The DAO's returned id becomes the method result after commit, mirroring
            ' GuardarFuncionario's correo save but without touching idFuncionario.
            idCorreo = dao.GuardarCorreo(correo, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
        Return idCorreo
    End Function

    Public Function ConsultarCorreos(ByVal IdFuncionario As Integer) As DsCorreo Implements IConfiguracionEmpresa.ConsultarCorreos
        ' Correo reads by funcionario and by id, without a transaction.
        Dim dao As IDaoCorreo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCorreo)
        Return dao.ConsultarCorreoPoridFuncionario(IdFuncionario)
    End Function

    Public Function ConsultarCorreoPorIdCorreo(ByVal idCorreo As Integer) As DsCorreo Implements IConfiguracionEmpresa.ConsultarCorreoPorIdCorreo
        Dim dao As IDaoCorreo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCorreo)
        Return dao.ConsultarCorreoPoridCorreo(idCorreo)
    End Function

    Public Sub EliminarCorreo(ByVal idCorreo As Integer) Implements IConfiguracionEmpresa.EliminarCorreo
        ' Unlike the other deletes, a correo is removed without any usage check before the
        ' transaction.
        Dim dao As IDaoCorreo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCorreo)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarCorreo(idCorreo, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

#End Region

#Region "Oficinas"

    ''' <summary>
    ''' El nombre de la oficina no se repite en la misma zona del área.
    ''' </summary>
    Public Sub GuardarOficina(ByVal oficina As DsOficina) Implements IConfiguracionEmpresa.GuardarOficina
        Dim dao As IDaoOficina = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoOficina)
        Dim fila As DsOficina.TblOficinaRow = oficina.TblOficina(0)
        ' A null idZona on the oficina is turned into 0 for the duplicate query, so oficinas
        ' without a zona are compared among themselves within the area.
        Dim idZona As Integer = 0
        If Not fila.IsidZonaNull Then
            idZona = fila.idZona
        End If
        ' The name must be unique per zona and area combination. For example, "Centro" can exist
        ' in zona 1 and zona 2 of area 4, but not twice in zona 1 of area 4.
        Dim ds As DsOficina = dao.ConsultarOficinaPoridZonaAndidAreaAndnombreOficina(idZona, fila.idArea, fila.nombreOficina)
        If ds.TblOficina.Count > 0 AndAlso ds.TblOficina(0).idOficina <> fila.idOficina Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.OficinaExistePorConsultarOficinaPoridZonaAndidAreaAndnombreOficina, fila.nombreOficina))
        End If

        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            ' The oficina is saved as received. This path does not set creadaPorUsuario, so
            ' whatever value the caller put on the row is what gets written.
            dao.GuardarOficina(oficina, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function CargarOficina(ByVal IdOficina As Integer) As DsOficina Implements IConfiguracionEmpresa.CargarOficina
        Dim dao As IDaoOficina = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoOficina)
        ' Direct reads of one oficina by id and of an area's oficinas via
        ' ConsultarOficinasPoridArea.
        Return dao.ConsultarOficinaPoridOficina(IdOficina)
    End Function

    Public Function ConsultarOficinas(ByVal idArea As Integer) As DsOficina Implements IConfiguracionEmpresa.ConsultarOficinas
        Dim dao As IDaoOficina = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoOficina)
        Return dao.ConsultarOficinasPoridArea(idArea)
    End Function

    ''' <summary>
    ''' No se elimina una oficina que usa algún estudio.
    ''' </summary>
    Public Sub EliminarOficina(ByVal idOficina As Integer) Implements IConfiguracionEmpresa.EliminarOficina
        Dim dao As IDaoOficina = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoOficina)
        ' An oficina referenced by one or more estudios is refused. This check applies only to
        ' deletes made through this method, not to the ficticia removal inside
        ' EliminarAreaOrganizacional.
        If dao.ContarOficinaEnEstudioOficina(idOficina) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.OficinaExistenteEnEstudioOficina, idOficina))
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarOficina(idOficina, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function BuscarOficinaPorIdentificador(ByVal idOficina As Integer, ByVal idArea As Integer) As DsOficina Implements IConfiguracionEmpresa.BuscarOficinaPorIdentificador
        ' Both searches are restricted to the given area, so an oficina of another area is not
        ' returned.
        Dim dao As IDaoOficina = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoOficina)
        Return dao.ConsultarOficinaPoridOficinaAndPoridArea(idOficina, idArea)
    End Function

    Public Function BuscarOficinaPorNombre(ByVal nombreOficina As String, ByVal idArea As Integer) As DsOficina Implements IConfiguracionEmpresa.BuscarOficinaPorNombre
        Dim dao As IDaoOficina = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoOficina)
        Return dao.ConsultarOficinaPornombreOficinaAndPoridArea(nombreOficina, idArea)
    End Function

    Public Sub ActualizarAreaTieneOficina(ByVal idArea As Integer) Implements IConfiguracionEmpresa.ActualizarAreaTieneOficina
        ' The area's oficina flag is updated through the DAO without an IDataBase handle or a
        ' transaction opened here.
        Dim dao As IDaoAreaOrganizacional = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAreaOrganizacional)
        dao.ActualizarAreaTieneOficina(idArea)
    End Sub

    Public Function ConsultarOficinasRealesYFicticias(ByVal idArea As Integer) As DsOficina Implements IConfiguracionEmpresa.ConsultarOficinasRealesYFicticias
        ' Unlike ConsultarOficinas, the DAO method here is named to return both user oficinas and
        ' ficticias of the area.
        Dim dao As IDaoOficina = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoOficina)
        Return dao.ConsultarOficinasRealesYFicticiasPorIdArea(idArea)
    End Function

    Public Function ConsultarDatosOficinaAndArea(ByVal idOficina As Integer) As DsOficina Implements IConfiguracionEmpresa.ConsultarDatosOficinaAndArea
        Dim dao As IDaoOficina = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoOficina)
        ' Reads one oficina together with its area data through a single DAO call.
        Return dao.ConsultarDatosOficinaAndArea(idOficina)
    End Function

#End Region

#Region "Usuarios"

    Public Function GuardarUsuario(ByVal Usuario As DsUsuario, ByVal UsuarioLogin As Integer) As Integer Implements IConfiguracionEmpresa.GuardarUsuario
        ' Saving, reading and profile listing of usuarios are delegated to the GestorUsuario
        ' instance. UsuarioLogin is passed along unchanged.
        Return GestorUsuario.getInstance.GuardarUsuario(Usuario, UsuarioLogin)
    End Function

    Public Function ConsultarUsuarios(ByVal idUsuario As String, ByVal idEmpresa As String) As DsUsuario Implements IConfiguracionEmpresa.ConsultarUsuarios
        ' ConsultarUsuarios receives both ids as String and forwards them to the gestor without
        ' conversion.
        Return GestorUsuario.getInstance.ConsultarUsuarios(idUsuario, idEmpresa)
    End Function

    Public Function ConsultarUsuarioPoridUsuario(ByVal idUsuario As Integer) As DsUsuario Implements IConfiguracionEmpresa.ConsultarUsuarioPoridUsuario
        Return GestorUsuario.getInstance.ConsultarUsuarioPoridUsuario(idUsuario)
    End Function

    Public Function ConsultarUsuarioPoridEmpresa(ByVal idEmpresa As Integer) As DsUsuario Implements IConfiguracionEmpresa.ConsultarUsuarioPoridEmpresa
        Return GestorUsuario.getInstance.ConsultarUsuarioPoridEmpresa(idEmpresa)
    End Function

    Public Function ConsultarUsuarioPorLogin(ByVal login As String) As DsUsuario Implements IConfiguracionEmpresa.ConsultarUsuarioPorLogin
        Return GestorUsuario.getInstance.ConsultarUsuarioPorLogin(login)
    End Function

    Public Sub EliminarUsuario(ByVal id As Integer) Implements IConfiguracionEmpresa.EliminarUsuario
        ' Unlike the other usuario members, deletion bypasses GestorUsuario and goes directly to
        ' IDaoUsuario inside a local transaction, with no usage check beforehand.
        Dim dao As IDaoUsuario = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoUsuario)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarUsuario(id, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function ConsultarPerfiles() As DsPerfil Implements IConfiguracionEmpresa.ConsultarPerfiles
        Return GestorUsuario.getInstance.ConsultarPerfiles()
    End Function

#End Region

#Region "Procesos"

    Public Function ConsultarProcesosPorEmpresa(ByVal idEmpresa As Integer) As DsProcesoEmpresa Implements IConfiguracionEmpresa.ConsultarProcesosPorEmpresa
        ' Lists an empresa's processes straight from IDaoProcesoEmpresa.
        Dim dao As IDaoProcesoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProcesoEmpresa)
        Return dao.ConsultarProcesosPorIdEmpresa(idEmpresa)
    End Function

    ''' <summary>
    ''' No se elimina un proceso que usa algún estudio o algún evento operativo.
    ''' </summary>
    Public Sub EliminarProcesoDeEmpresa(ByVal idProcesoEmpresa As Integer) Implements IConfiguracionEmpresa.EliminarProcesoDeEmpresa
        Dim dao As IDaoProcesoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProcesoEmpresa)
        ' A proceso used in any estudio is refused first. A proceso linked to eventos operativos
        ' is refused next, with its own message. Only a proceso in neither reaches the delete.
        If dao.ContarProcesoEnEstudio(idProcesoEmpresa) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.EstudioTieneProceso, idProcesoEmpresa))
        End If
        If dao.ContarProcesoEnEventoOperativo(idProcesoEmpresa) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.EventoTieneProceso, idProcesoEmpresa))
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarProceso(idProcesoEmpresa, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function ConsultarProcesoPorIdProcesoEmpresa(ByVal idProcesoEmpresa As Integer) As DsProcesoEmpresa Implements IConfiguracionEmpresa.ConsultarProcesoPorIdProcesoEmpresa
        ' Reads one proceso by its id with no empresa restriction, unlike
        ' BuscarProcesoPorIdProcesoEmpresa below.
        Dim dao As IDaoProcesoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProcesoEmpresa)
        Return dao.ConsultarProcesoPorIdProcesoEmpresa(idProcesoEmpresa)
    End Function

    ''' <summary>
    ''' La descripción del proceso no se repite en la empresa. Retorna el identificador del proceso.
    ''' </summary>
    Public Function GuardarProceso(ByVal proceso As DsProcesoEmpresa) As Object Implements IConfiguracionEmpresa.GuardarProceso
        Dim dao As IDaoProcesoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProcesoEmpresa)
        Dim fila As DsProcesoEmpresa.TblProcesoEmpresaRow = proceso.TblProcesoEmpresa(0)
        ' The description must be unique within the empresa. A match on the same idProcesoEmpresa
        ' is an edit and passes, while a match on any other id throws ErrorProcesoEmpresaRepetido.
        Dim ds As DsProcesoEmpresa = dao.ConsultarProcesoPorDescripcionAndIdEmpresa(fila.descripcionProceso, fila.idEmpresa)
        If ds.TblProcesoEmpresa.Count > 0 AndAlso ds.TblProcesoEmpresa(0).idProcesoEmpresa <> fila.idProcesoEmpresa Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorProcesoEmpresaRepetido, fila.descripcionProceso))
        End If

        ' idProceso is declared Object and returned exactly as the DAO gives it, with no
        ' conversion to Integer.
        Dim idProceso As Object
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            idProceso = dao.GuardarProceso(proceso, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
        ' Reached only after a successful commit. On failure the rethrown exception leaves the
        ' method instead.
        Return idProceso
    End Function

    Public Function BuscarProcesoPorIdProcesoEmpresa(ByVal idProcesoEmpresa As Integer, ByVal idEmpresa As Integer) As DsProcesoEmpresa Implements IConfiguracionEmpresa.BuscarProcesoPorIdProcesoEmpresa
        Dim dao As IDaoProcesoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProcesoEmpresa)
        ' The search is restricted to both the proceso id and the empresa, through the DAO method
        ' named for searching.
        Return dao.ConsultarProcesoPorIdProcesoEmpresaParaBusqueda(idProcesoEmpresa, idEmpresa)
    End Function

    Public Function BuscarProcesoPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcionProceso As String) As DsProcesoEmpresa Implements IConfiguracionEmpresa.BuscarProcesoPorDescripcion
        Dim dao As IDaoProcesoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProcesoEmpresa)
        ' Note the argument order here is idEmpresa first, then the description. That differs from
        ' the duplicate check in GuardarProceso, which passes the description first to its own DAO
        ' method.
        Return dao.ConsultarProcesoPorDescripcion(idEmpresa, descripcionProceso)
    End Function

#End Region

End Class
