' Business-layer coordinator for the risk categories assigned to a study. It reads category,
' threat and impact data through DAOs obtained from LocalizadorAccesoDatos, and writes category
' selections back to storage. Methods that write take an IDataBase from the same locator, usually
' wrap their DAO calls in a transaction on it, and close it in Finally. After saving or re-reading
' categories, several methods record progress through SiteMapDao.ActualizarEstados and the
' Core.MaquinaDeEstados processor, so the study's navigation state follows the categories and
' threats on record. Callers get one shared instance through getInstance.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.AccesoDatosImpl.SistemaGestionRiesgos
Imports Com.Alvozo.Core.Seguridad.Dao

Namespace GestorSGR
''' <summary>
''' clase que implementa los metodos que manejan el registro de estudios
''' </summary>
''' <remarks></remarks>
''' 
Public Class GestorEstudioCategoriaRiesgo
    ''' <summary>
    ''' Shared slot for the single instance; it stays Nothing until the first getInstance call fills
    ''' it.
    ''' </summary>
    Private Shared instance As GestorEstudioCategoriaRiesgo = Nothing
    ''' <summary>
    ''' Private so that code outside the class cannot use New and must go through getInstance.
    ''' </summary>
    Private Sub New()

    End Sub
    ''' <summary>
    ''' metodo que retorna el objeto GestorEstudioCategoria
    ''' </summary>
    ''' <returns>objeto GestorEstudiCategoria unico</returns>
    Public Shared Function getInstance() As GestorEstudioCategoriaRiesgo
        ' The instance is created lazily on the first call, and every later call returns that same
        ' object.
        If IsNothing(instance) Then
            instance = New GestorEstudioCategoriaRiesgo()
        End If
        Return instance
    End Function

    ''' <summary>
    ''' metodo que retorna un dataset con la relacion de categorias que se encuentran asignadas a un estudio
    ''' </summary>
    ''' <param name="IdEmpresa">identificador de la empresa</param>
    ''' <param name="IdEstudio">identificador de estudio</param>
    ''' <returns>dataset</returns>
    ''' <remarks></remarks>
    Public Function ConsultarCategoriasRiesgoEmpresa(ByVal IdEmpresa As Integer, ByVal IdEstudio As Integer) As DsEstudioCategoria
        Dim response As DsEstudioCategoria
        Dim serv As IDaoCategoriaRiesgoEstudio
        Dim bd As IDataBase
        serv = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)
        bd = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The read is wrapped in a transaction on bd, and bd is handed to the DAO. On any
        ' exception the transaction is rolled back and the exception rethrown, and Finally closes
        ' bd on both paths.
        Try
            bd.BeginTran()
            response = serv.ConsultarCategoriaRiesgoPoridEmpresa(IdEmpresa, IdEstudio, bd)
            bd.CommitTran()
        Catch ex As Exception
            bd.RollbackTran()
            Throw ex
        Finally
            bd.Close()
        End Try
        Return response
    End Function

    ''' <summary>
    ''' metodo que almacena la informacion de categorias aplicables
    ''' </summary>
    ''' <param name="dsEstudioCategoria">objeto que contienen la relacion de categorias a seleccionar</param>
    ''' <remarks></remarks>
    Public Sub GuardarRiesgosAplicables(ByVal dsEstudioCategoria As DsEstudioCategoria)

        Dim serv_estudioCategoria As IDaoCategoriaRiesgoEstudio
        Dim serv_estudio As IDaoEstudio
        Dim bd As IDataBase
        serv_estudioCategoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)
        serv_estudio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio)
        bd = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' The first row supplies idEstudio and idEmpresa for the whole call, so the table must
        ' hold at least one row. These lines run before the Try, so an empty table makes this
        ' indexing throw before any transaction starts.
        Dim idEstudio As Integer = dsEstudioCategoria.TblEstudioCategoria(0).idEstudio
        Dim idEmpresa As Integer
        idEmpresa = dsEstudioCategoria.TblEstudioCategoria(0).idEmpresa

        Dim serv_EstudioRiesgoAmenaza As DaoEstudioRiesgoAmenaza = New DaoEstudioRiesgoAmenaza
        ' Tracks whether a transaction is open so the catch rolls back only then. It is reset
        ' right after CommitTran, so a failure in the later evaluation or sitemap steps does not
        ' try to roll back work that is already committed.
        Dim enTransaccion As Boolean = False
        Try

            Dim fila As DsEstudioCategoria.TblEstudioCategoriaRow

            Dim objGestorEstudio As GestorEstudio
            objGestorEstudio = GestorEstudio.getInstance()

            bd.BeginTran()
            enTransaccion = True
            ' Each row is handled by its selected flag and stored id. For example, selected with
            ' id 0 is inserted, selected with id 5 is left alone, unselected with id 17 is deleted
            ' with its dependents, and unselected with id 0 is ignored.
            For Each fila In dsEstudioCategoria.TblEstudioCategoria.Rows
                If fila.seleccionado Then

                    ' An id of 0 means no relation row exists yet, so only new selections are
                    ' inserted and rows already stored are not duplicated.
                    If fila.idEstudioCategoria = 0 Then
                        serv_estudioCategoria.InsertarEstudioCategoria(fila, bd)
                    End If
                ElseIf fila.seleccionado = False Then
                    ' Rows that were never saved (id 0) need no cleanup when left unselected.
                    If fila.idEstudioCategoria <> 0 Then

                        ' Records the user on the relation before it is removed; unlike the calls
                        ' below, this call is not given bd.
                        serv_estudioCategoria.ActualizacionDeUsuarioPorIdEstudioCategoria(fila.idEstudioCategoria, fila.idUsuario)

                        ' Threat relations for this category and study are removed by both DAO
                        ' variants first. The generic cascade then runs on table EstudioCategoria
                        ' and key idEstudioCategoria, and the relation row itself is deleted last,
                        ' so records that point at it are handled before it disappears.
                        serv_EstudioRiesgoAmenaza.EliminarRelacionEstudioRiesgoAmenazaEnDesmarcadoAmenasUnicas(fila.idEstudioCategoria, fila.idEstudio, bd)
                        serv_EstudioRiesgoAmenaza.EliminarRelacionEstudioRiesgoAmenazaEnDesmarcadoAmenasVarias(fila.idEstudioCategoria, fila.idEstudio, bd)

                        objGestorEstudio.EliminacionEnCascada("EstudioCategoria", "idEstudioCategoria", fila.idEstudioCategoria, bd)
                        serv_estudioCategoria.EliminarEstudioCategoria(fila.idEstudioCategoria, bd)

                    End If

                End If

            Next
            ' Every insert and deletion from the loop commits together, so a failure on any row
            ' rolls back the changes made for all rows.
            bd.CommitTran()
            enTransaccion = False

            ' Runs after the commit, outside the transaction, and receives only the study id.
            Dim serv_daoEstudio As DaoEstudio = New DaoEstudio()
            serv_daoEstudio.ActualizarCampoEvaluacionDelphy(idEstudio)

            ' The sitemap is updated only when at least one row is still selected. If every
            ' category was deselected, the sitemap state is left as it was.
            If dsEstudioCategoria.TblEstudioCategoria.Rows.Count > 0 Then
                Dim itemMarcadosSeleccionado As Boolean = False
                For Each cat As DsEstudioCategoria.TblEstudioCategoriaRow In dsEstudioCategoria.TblEstudioCategoria
                    If cat.seleccionado Then
                        itemMarcadosSeleccionado = True
                        Exit For
                    End If
                Next

                If itemMarcadosSeleccionado Then
                    Dim serv_Sitemap As SiteMapDao = New SiteMapDao
                    serv_Sitemap.ActualizarEstados(idEmpresa, idEstudio, "T", "040403", "04040303")
                End If
            End If

        Catch ex As Exception
            If enTransaccion Then
                bd.RollbackTran()
            End If
            Throw ex
        Finally

            bd.Close()
        End Try

    End Sub


    ''' <summary>
    ''' metodo que retorna el dataset con la relacion de las categorias
    ''' </summary>
    ''' <param name="IdEstudio">identificador del estudio</param>
    ''' <returns>retorna un dataset</returns>
    ''' <remarks></remarks>
    Public Function ConsultarCategoriasPorEstudio(ByVal IdEstudio As Integer) As DsEstudioCategoria
        ' Plain pass-through to the DAO; no connection or transaction is handled here.
        Dim serv As IDaoCategoriaRiesgoEstudio
        serv = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)

        Return serv.ConsultarCategoriaRiesgoPorIdEstudio(IdEstudio)
    End Function

    ''' <summary>
    ''' metodo que retorna el dataset con la relacion de las categorias 
    ''' </summary>
    ''' <param name="IdEstudio">identificador del estudio</param>
    ''' <returns>dataset con estado de las categorias.</returns>
    ''' <remarks></remarks>
    Public Function ReporteConsultarCategoriasPorEstudio(ByVal IdEstudio As Integer) As DsEstudioCategoria
        ' Plain pass-through to the DAO's report query for the study.
        Dim serv As IDaoCategoriaRiesgoEstudio
        serv = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)

        Return serv.ReporteConsultarCategoriaRiesgoPorIdEstudio(IdEstudio)
    End Function

    ''' <summary>
    ''' Metodo que retorna las categorias que han sido seleccionadas en alguna matriz de riesgo.
    ''' </summary>
    ''' <param name="IdEstudio"> identificador del estudio.</param>
    ''' <returns> Dataset con las categorias.</returns>
    ''' <remarks></remarks>
    Public Function ConsultarCategoriasPorEstudioConManejoEstado(ByVal IdEstudio As Integer, ByVal actualizarEstado As Boolean) As DsEstudioCategoria
        Dim serv As IDaoCategoriaRiesgoEstudio
        serv = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)

        Dim serv_RA As IDaoEstudioRiesgoAmenaza
        serv_RA = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioRiesgoAmenaza)

        Dim dsCategorias As DsEstudioCategoria
        Dim dsAmenazas As DsRiesgoAmenazaEstudio

        Dim bd As IDataBase

        ' Set to 1 by the second loop when at least one category has estado False, meaning no
        ' related threats were found for it.
        Dim tieneAmenzasRelacionadas As Integer = 0

        Dim contRow As Integer = 0

        Dim idEstudioCategoria As Integer
        Dim idEmpresa As Integer

        Dim bandera As Integer = 0

        bd = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' Starts from the critical categories of the study; each row's estado is filled in by the
        ' loop below and returned to the caller.
        dsCategorias = serv.ConsultarCategoriasCriticasPorEstudio(IdEstudio)

        ' contRow follows the enumeration position, so TblEstudioCategoria(contRow) is the same
        ' row as fila. The value passed as the category id is the row's idCategoriaRiesgo, and
        ' estado becomes True only when the threat query for the study and that id returns at
        ' least one row.
        For Each fila As DsEstudioCategoria.TblEstudioCategoriaRow In dsCategorias.TblEstudioCategoria

            idEstudioCategoria = fila.idCategoriaRiesgo
            dsAmenazas = serv_RA.ConsultarAmenazaPoridEstudioAndidCategoria(IdEstudio, idEstudioCategoria)

            If dsAmenazas.TblRiesgoAmenazaEstudio.Count > 0 Then
                dsCategorias.TblEstudioCategoria(contRow).estado = True
            Else
                dsCategorias.TblEstudioCategoria(contRow).estado = False
            End If
            contRow = contRow + 1
        Next

        Try
            ' bandera indexes the same row as cat. The loop stops at the first row whose estado is
            ' False, for example estados True, False, True stop at index 1 with the flag set to 1.
            ' An empty table leaves the flag at 0, which takes the else branches below.
            For Each cat As DsEstudioCategoria.TblEstudioCategoriaRow In dsCategorias.TblEstudioCategoria
                idEmpresa = dsCategorias.TblEstudioCategoria(0).idEmpresa
                If Not dsCategorias.TblEstudioCategoria(bandera).estado Then
                    tieneAmenzasRelacionadas = 1
                    Exit For
                End If
                bandera = bandera + 1
            Next
            Dim servicioEtapaUno As ISistemaGestionRiesgosEtapaUno

            servicioEtapaUno = LocalizadorServicios.ObtenerServicio(LocalizadorServicios.SistemaGestionRiesgosEtapaUno)
            Dim dsEstudio As DsEstudio
            ' The company id used for the sitemap calls comes from the first row of the study
            ' loaded by the stage-one service.
            dsEstudio = servicioEtapaUno.CargarEstudio(IdEstudio)

            Dim serv_Sitemap As SiteMapDao = New SiteMapDao
            ' With a category lacking threats, both menu codes passed are 04040304. Otherwise the
            ' destination is the later of the last finished menu and 04040305, compared as
            ' equal-length digit strings. For example, a last menu of 04040307 is kept, and
            ' 04040302 becomes 04040305.
            If tieneAmenzasRelacionadas = 1 Then
                serv_Sitemap.ActualizarEstados(dsEstudio.TblEstudio(0).idEmpresa, IdEstudio, "T", "04040304", "04040304")
            Else
                Dim ultimoMenu As String = serv_Sitemap.UltimoMenuTerminado(IdEstudio, dsEstudio.TblEstudio(0).idEmpresa)
                Dim idEstadoAmenaza As String = IIf(ultimoMenu > "04040305", ultimoMenu, "04040305")
                serv_Sitemap.ActualizarEstados(dsEstudio.TblEstudio(0).idEmpresa, IdEstudio, "T", "04040301", idEstadoAmenaza)
            End If


            ' The sitemap updates above run before this BeginTran and are not given bd, so a
            ' rollback here covers only the state-machine changes below.
            bd.BeginTran()
            ' When actualizarEstado is False, the transaction is opened and committed without
            ' changes.
            If actualizarEstado Then
                If tieneAmenzasRelacionadas = 1 Then
                    Core.MaquinaDeEstados.ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(IdEstudio, "MetodologiaSistemaGestionDeRiesgos", "AsignarAmenzasARiesgos", Core.MaquinaDeEstados.EstadoPosible.EnProceso, bd)
                Else
                    Dim estadoActual As Core.MaquinaDeEstados.EstadoPosible = Core.MaquinaDeEstados.ProcesadorMaquinaDeEstados.ObtenerEstadoInstancia(IdEstudio, "MetodologiaSistemaGestionDeRiesgos", "AsignarAmenzasARiesgos", bd)
                    ' Both steps are marked Terminado only if AsignarAmenzasARiesgos is not
                    ' already Terminado. This way a finished step is not written again, and
                    ' EstablecerRelacionAmenazasRiesgos is closed together with it.
                    If estadoActual <> Core.MaquinaDeEstados.EstadoPosible.Terminado Then
                        Core.MaquinaDeEstados.ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(IdEstudio, "MetodologiaSistemaGestionDeRiesgos", "EstablecerRelacionAmenazasRiesgos", Core.MaquinaDeEstados.EstadoPosible.Terminado, bd)
                        Core.MaquinaDeEstados.ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(IdEstudio, "MetodologiaSistemaGestionDeRiesgos", "AsignarAmenzasARiesgos", Core.MaquinaDeEstados.EstadoPosible.Terminado, bd)
                    End If
                End If
            End If
            bd.CommitTran()
        Catch ex As Exception
            bd.RollbackTran()
            Throw ex
        Finally
            bd.Close()
        End Try
        Return dsCategorias
    End Function

    ''' <summary>
    ''' Metodo que retorna las categorias que han sido seleccionadas en alguna matriz de riesgo.
    ''' </summary>
    ''' <param name="IdEstudio"> identificador del estudio.</param>
    ''' <returns> Dataset con las categorias.</returns>
    ''' <remarks></remarks>
    ''' 
    Public Function ConsultarCategoriasCriticasPorEstudio(ByVal IdEstudio As Integer) As DsEstudioCategoria
        Dim serv As IDaoCategoriaRiesgoEstudio
        serv = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)

        ' Plain pass-through to the DAO; the same query feeds
        ' ConsultarCategoriasPorEstudioConManejoEstado.
        Return serv.ConsultarCategoriasCriticasPorEstudio(IdEstudio)
    End Function

    ''' <summary>
    ''' Guarda las categorias que han sido seleccionadas como criticas.
    ''' </summary>
    ''' <param name="dsEstudioCategoria"> informacion de la categoria critica.</param>
    ''' <remarks></remarks>
    ''' 
    Public Sub GuardarRiesgosCriticos(ByVal dsEstudioCategoria As DsEstudioCategoria)
        Dim serv_estudioCategoria As IDaoCategoriaRiesgoEstudio
        Dim serv_estudio As IDaoEstudio
        Dim serv_DaoCategorias As DaoCategoriaRiesgoEstudio
        Dim bd As IDataBase

        serv_estudioCategoria = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)
        serv_estudio = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudio)
        bd = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' As in GuardarRiesgosAplicables, the study id is taken from the first row, so the table
        ' must not be empty.
        Dim idEstudio As Integer = dsEstudioCategoria.TblEstudioCategoria(0).idEstudio

        Dim serv_dao_EstudioRiesgoAmenaza As DaoEstudioRiesgoAmenaza = New DaoEstudioRiesgoAmenaza
        serv_DaoCategorias = New DaoCategoriaRiesgoEstudio

        ' No BeginTran is issued in this method; each DAO call that takes bd receives it as
        ' returned by the locator.
        Try

            ' Every row is passed to ActualizarEstudioCategoriaEliminacion, whether or not it is
            ' selected.
            For Each fila As DsEstudioCategoria.TblEstudioCategoriaRow In dsEstudioCategoria.TblEstudioCategoria.Rows

                serv_DaoCategorias.ActualizarEstudioCategoriaEliminacion(fila, bd)

            Next
            Dim encontroRiesgoCritico As Boolean = False

            If dsEstudioCategoria.TblEstudioCategoria.Rows.Count > 0 Then
                ' Selected rows only mark that a critical category exists. Unselected rows have
                ' their threat relations for the category and study removed through both DAO
                ' variants.
                For Each cat As DsEstudioCategoria.TblEstudioCategoriaRow In dsEstudioCategoria.TblEstudioCategoria
                    If cat.seleccionado Then
                        encontroRiesgoCritico = True
                    Else
                        If cat.seleccionado = False Then
                            serv_dao_EstudioRiesgoAmenaza.EliminarRelacionEstudioRiesgoAmenazaEnDesmarcadoAmenasUnicas(cat.idEstudioCategoria, cat.idEstudio, bd)
                            serv_dao_EstudioRiesgoAmenaza.EliminarRelacionEstudioRiesgoAmenazaEnDesmarcadoAmenasVarias(cat.idEstudioCategoria, cat.idEstudio, bd)
                        End If
                    End If
                Next
                ' The destination is the later of the last finished menu and 04040304 by string
                ' order. For example, 04040306 stays as it is, and 04040301 becomes 04040304.
                If encontroRiesgoCritico Then
                    Dim serv_Sitemap As SiteMapDao = New SiteMapDao
                    Dim ultimoMenuTerminado As String = serv_Sitemap.UltimoMenuTerminado(idEstudio, dsEstudioCategoria.TblEstudioCategoria(0).idEmpresa)
                    Dim menuDestino As String = IIf(ultimoMenuTerminado > "04040304", ultimoMenuTerminado, "04040304")
                    serv_Sitemap.ActualizarEstados(dsEstudioCategoria.TblEstudioCategoria(0).idEmpresa, idEstudio, "T", "04040301", menuDestino)
                End If
            End If

            ' Runs on every successful pass, even when no row is selected, always with False.
            serv_estudio.ActualizarEstudioTerminado(idEstudio, False, bd)

        Catch ex As ExceptionLogicaNegocio
            Throw ex
        Finally
            bd.Close()
        End Try
    End Sub

    ''' <summary>
    ''' metodo que retorna un dataset que contiene el listado de amenazas dada una categoria
    ''' </summary>
    ''' <param name="idEstudioCategoria">identificador de la relacion estudioCategoria</param>
    ''' <returns>retorna un dataset</returns>
    ''' <remarks></remarks>
    Public Function ConsultarAmenazasPorIdEstudioCategoria(ByVal idEstudioCategoria As Integer, ByVal actualizarEstado As Boolean) As DsEstudioAmenaza
        Dim serv As IDaoCategoriaRiesgoEstudio
        serv = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)
        Dim bd As IDataBase
        ' The relation is loaded first only to get its study id from row 0, so an id with no
        ' matching relation makes this indexing throw.
        Dim objEstudioCategoria As DsEstudioCategoria = serv.ConsultarEstudioCategoriaPorIdEstudioCategoria(idEstudioCategoria)
        Dim idEstudio As Object = objEstudioCategoria.TblEstudioCategoria(0).idEstudio
        bd = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        ' The four updates share one transaction and run in this order: ReportesRiesgoInherente
        ' goes to EnProceso, CategoriaRiesgo goes to EnProceso then Terminado, and
        ' ReportesRiesgoInherente goes to Terminado. Both steps end Terminado, or neither changes
        ' if any call fails.
        If actualizarEstado Then
            Try
                bd.BeginTran()
                Core.MaquinaDeEstados.ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "ReportesRiesgoInherente", Core.MaquinaDeEstados.EstadoPosible.EnProceso, bd)
                Core.MaquinaDeEstados.ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "CategoriaRiesgo", Core.MaquinaDeEstados.EstadoPosible.EnProceso, bd)
                Core.MaquinaDeEstados.ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "CategoriaRiesgo", Core.MaquinaDeEstados.EstadoPosible.Terminado, bd)
                Core.MaquinaDeEstados.ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(idEstudio, "MetodologiaSistemaGestionDeRiesgos", "ReportesRiesgoInherente", Core.MaquinaDeEstados.EstadoPosible.Terminado, bd)
                bd.CommitTran()
            Catch ex As Exception
                bd.RollbackTran()
                Throw ex
            Finally
                bd.Close()
            End Try
        End If
        ' The threat query runs regardless of actualizarEstado, after any state change has
        ' committed, and is not given bd.
        Return serv.ConsultarAmenazasPorIdEstudioCategoria(idEstudioCategoria)
    End Function

    ''' <summary>
    ''' metodo que retorna un dataset con un listado de amenazas asociadas a un estudio
    ''' </summary>
    ''' <param name="idEstudioCategoria">identificador de la relacion estudioCategoria</param>
    ''' <returns>Dataset de amenazas</returns>
    ''' <remarks></remarks>
    Public Function ConsultarAmenazasPorIdEstudioCategoriaAndValorProbabilidadAndValorImpacto(ByVal idEstudioCategoria As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsEstudioAmenaza
        Dim serv As IDaoCategoriaRiesgoEstudio
        serv = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)
        ' Plain pass-through that filters the category's threats by the given probability and
        ' impact values.
        Return serv.ConsultarAmenazasPorIdEstudioCategoriaAndValorProbabilidadAndValorImpacto(idEstudioCategoria, valorProbabilidad, valorImpacto)
    End Function

    ''' <summary>
    ''' metodo que retorna el nombre y la descripcion de la categoria
    ''' </summary>
    ''' <param name="idEstudioCategoria"></param>
    ''' <returns>DataSet</returns>
    ''' <remarks></remarks>
    Public Function ConsultarEstudioCategoriaPorIdEstudioCategoria(ByVal idEstudioCategoria As Integer) As DsEstudioCategoria

        Dim serv As IDaoCategoriaRiesgoEstudio
        serv = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)
        ' Plain pass-through; ConsultarAmenazasPorIdEstudioCategoria uses the same DAO query to
        ' find the study id.
        Return serv.ConsultarEstudioCategoriaPorIdEstudioCategoria(idEstudioCategoria)

    End Function

    ''' <summary>
    ''' metodo que retorna los datos para el monitoreo de amenazas asociadas a una categoria de riesgo dada
    ''' </summary>
    ''' <param name="idEstudioCategoria">identificador de la categoria</param>
    ''' <returns>Dataset de amenazas</returns>
    ''' <remarks></remarks>
    Public Function ConsultarDatosMonitoreoDeAmenazaPorCategoria(ByVal idEstudioCategoria As Integer) As DsEstudioAmenaza

        Dim serv As IDaoCategoriaRiesgoEstudio
        serv = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)

        ' Plain pass-through to the DAO's monitoring query for the category.
        Return serv.ConsultarDatosMonitoreoDeAmenazaPorCategoria(idEstudioCategoria)

    End Function

    ''' <summary>
    ''' Plain pass-through returning the impact range of each category of the study.
    ''' </summary>
    Public Function ConsultarRangoImpactoDeCategoriasPorEstudio(ByVal idEstudio As Integer) As DsEstudioCategoria
        Dim serv As IDaoCategoriaRiesgoEstudio
        serv = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)

        Return serv.ConsultarRangoImpactoDeCategoriasPorEstudio(idEstudio)
    End Function


    ''' <summary>
    ''' Metodo que retorna las categorias que estan asociadas a areas de monitoreo del estudio actual 
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <returns>un dataset estudioCategoria </returns>
    ''' <remarks></remarks>
    Public Function ConsultarCategoriasAsociadasAAreasDeMonitoreoActualPorEstudio(ByVal idEstudio As Integer) As DsEstudioCategoria
        Dim serv As IDaoCategoriaRiesgoEstudio
        serv = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)

        ' Plain pass-through to the DAO query for categories tied to current monitoring areas.
        Return serv.ConsultarCategoriasAsociadasAAreasDeMonitoreoActual(idEstudio)
    End Function

    ''' <summary>
    ''' Metodo que retorna las categorias de riesgo segun su posicion por impacto
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <returns>un dataset estudioCategoria </returns>
    ''' <remarks></remarks>
    Public Function ConsultarCategoriasDeRiesgoSegunPriorizacion(ByVal idEstudio As Integer) As DsEstudioCategoria
        Dim serv As IDaoCategoriaRiesgoEstudio
        serv = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)

        ' Plain pass-through returning categories ordered by their impact position.
        Return serv.ConsultarPosicionPorImpactoDeCategoriasPorEstudio(idEstudio)
    End Function

    ''' <summary>
    ''' Ranks categories through the DAO's Churman query, then labels each row with the text of the
    ''' company's impact scale.
    ''' </summary>
    Public Function ConsultarCategoriasDeRiesgoSegunPriorizacionPorChurman(ByVal idEstudio As Integer, ByVal idEmpresa As Integer) As DsEstudioCategoria
        Dim serv As IDaoCategoriaRiesgoEstudio
        serv = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)

        Dim serv_Impacto As Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR.IDaoImpacto
        serv_Impacto = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoImpacto)

        Dim response As DsEstudioCategoria
        response = serv.ConsultarPosicionPorImpactoDeCategoriasPorEstudioPorChurman(idEstudio)

        Dim resultImpacto As DsImpacto
        ' The impact scale is read per company, so idEmpresa must be the company whose scale
        ' matches the study.
        resultImpacto = serv_Impacto.ConsultarImpacto(idEmpresa)

        ' Matching is exact equality between promedioImpacto and valorImpacto. For example, an
        ' average of 3 takes the text of the scale row with value 3. A row with no equal value
        ' keeps its textoImpactoCategoria unchanged, and if several scale rows are equal, the last
        ' one wins.
        For Each fila As DsEstudioCategoria.TblEstudioCategoriaRow In response.TblEstudioCategoria
            For Each filaImpacto As DsImpacto.TblImpactoRow In resultImpacto.TblImpacto
                If fila.promedioImpacto = filaImpacto.valorImpacto Then
                    fila.textoImpactoCategoria = filaImpacto.texto
                End If
            Next
        Next

        Return response
    End Function

    ''' <summary>
    ''' Plain pass-through returning categories offered for critical selection when no
    ''' prioritization has been run.
    ''' </summary>
    Public Function ConsultarCategoriasDeRiesgoSinRealizarPriorizacion(ByVal idEstudio As Integer) As DsEstudioCategoria
        Dim serv As IDaoCategoriaRiesgoEstudio
        serv = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)

        Return serv.ConsultarCategoriasParaSeleccionDeCriticasSinPriorizacion(idEstudio)
    End Function

    ''' <summary>
    ''' Metodo que retorna las categorias criticas para un estudio que se encuentra en etapas 3 en adelante.
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConsultarCategoriasCriticasPorEstudioQuepasanDeEtapaTresEnAdelante(ByVal idEstudio As Integer) As DsEstudioCategoria
        ' Plain pass-through to the DAO query for critical categories of studies past stage three.
        Dim serv As IDaoCategoriaRiesgoEstudio
        serv = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)

        Return serv.ConsultarCategoriasCriticasPorEstudioQuepasanDeEtapaTresEnAdelante(idEstudio)
    End Function
    ''' <summary>
    ''' Metodo que retorna las categorias criticas para un estudio que se encuentra que tienen amenazas.
    ''' </summary>
    ''' <param name="idEstudio"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConsultarCategoriasCriticasPorEstudioConAmenazasSeleccionadas(ByVal idEstudio As Integer) As DsEstudioCategoria
        ' Plain pass-through to the DAO query for critical categories that have selected threats.
        Dim serv As IDaoCategoriaRiesgoEstudio
        serv = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCategoriaRiesgoEstudio)

        Return serv.ConsultarCategoriasCriticasPorEstudioConAmenazasSeleccionadas(idEstudio)
    End Function

End Class
End Namespace
