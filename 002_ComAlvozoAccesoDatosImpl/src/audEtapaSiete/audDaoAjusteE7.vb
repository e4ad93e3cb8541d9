' Deletes, one table per call, the rows that hang off a critical figure, an audit technique or a
' site inside a study. Each method sends a parameterized T-SQL DELETE ... FROM ... JOIN through
' the IDataBase service and returns the value of ExecuteNonQuery unchanged. No method opens a
' transaction or calls another, so the caller sets the order. Each child delete finds its rows by
' joining up through parent rows, so children must be deleted before their parents. If a parent
' goes first, its orphaned children can no longer be reached by these methods.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Namespace audEtapaSiete
''' <summary>
''' Holds no fields; every method resolves its own database service and builds its own parameter
''' array, so calls share no state.
''' </summary>
Public Class audDaoAjusteE7
    'cifras criticas
    'cifrasCriticas//cifrasCriticasPorAmenaza//tecnicasAuditoriaCifraCritica//respuestasPruebasSusatntivas//noConforPruebasSustantivas
    Public Function EliminaCifraNoConformidad(idEmpresa As Integer, idEstudio As Integer, idCifra As Integer) As Integer
        ' The service is looked up again on each call and is never cached in the class.
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' First step of the figure chain, joining from EstudioAmenaza down through threat links,
        ' techniques and answers to the nonconformities. It must run before EliminaCifraRespuesta
        ' removes the answers it joins through. Because the join starts at EstudioAmenaza, nothing
        ' is deleted for a study with no EstudioAmenaza row. Example: with idEmpresa 3, idEstudio
        ' 10 and idCifra 7, rows go only if CifrasCriticas row 7 has idEstudio 10 and idEmpresa 3.
        ' If that row carries idEmpresa 4, the WHERE matches nothing.
        Dim query As String = "DELETE NoConformidadPruebaSustantiva " &
            "FROM EstudioAmenaza " &
            "INNER JOIN Estudio ON Estudio.idEstudio = EstudioAmenaza.idEstudio " &
            "INNER JOIN CifrasCriticas ON CifrasCriticas.idEstudio = Estudio.idEstudio " &
            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCritica = CifrasCriticas.idCifra " &
            "INNER JOIN TecnicaAuditoriaCifraCritica ON TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio = CifrasCriticasPorAmenaza.idCifraCriticaAmenaza AND TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio = CifrasCriticasPorAmenaza.idCifraCriticaAmenaza " &
            "INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idTecnicaAuditoriaSeleccionada = TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada AND RespuestaPruebaSustantiva.idCifraAmenazaEstudio = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " &
            "INNER JOIN NoConformidadPruebaSustantiva ON NoConformidadPruebaSustantiva.idRespuesta = RespuestaPruebaSustantiva.idRespuesta " &
            "WHERE Estudio.idEstudio = @idEstudio AND CifrasCriticas.idEmpresa = @idEmpresa AND CifrasCriticas.idCifra = @idCifra"
        ' Parameter names must match the @ placeholders in the query text; the same three are used
        ' by every figure delete.
        Dim param As CmdParameter() = {
            New CmdParameter("@idEmpresa", idEmpresa),
            New CmdParameter("@idEstudio", idEstudio),
            New CmdParameter("@idCifra", idCifra)}
        ' Assigning to the function name returns the ExecuteNonQuery result without inspecting it.
        EliminaCifraNoConformidad = db.ExecuteNonQuery(query, CommandType.Text, param)
    End Function

    ''' <summary>
    ''' Second step: answers match techniques on both technique id and figure-threat id. It runs
    ''' after EliminaCifraNoConformidad, because once the answers are gone that method's join finds
    ''' nothing and the nonconformities stay.
    ''' </summary>
    Public Function EliminaCifraRespuesta(idEmpresa As Integer, idEstudio As Integer, idCifra As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim query As String = "DELETE RespuestaPruebaSustantiva " &
            "FROM EstudioAmenaza " &
            "INNER JOIN Estudio ON Estudio.idEstudio = EstudioAmenaza.idEstudio " &
            "INNER JOIN CifrasCriticas ON CifrasCriticas.idEstudio = Estudio.idEstudio " &
            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCritica = CifrasCriticas.idCifra " &
            "INNER JOIN TecnicaAuditoriaCifraCritica ON TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio = CifrasCriticasPorAmenaza.idCifraCriticaAmenaza AND TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio = CifrasCriticasPorAmenaza.idCifraCriticaAmenaza " &
            "INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idTecnicaAuditoriaSeleccionada = TecnicaAuditoriaCifraCritica.idTecnicaAuditoriaSeleccionada AND RespuestaPruebaSustantiva.idCifraAmenazaEstudio = TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio " &
            "WHERE Estudio.idEstudio = @idEstudio AND CifrasCriticas.idEmpresa = @idEmpresa AND CifrasCriticas.idCifra = @idCifra"
        Dim param As CmdParameter() = {
            New CmdParameter("@idEmpresa", idEmpresa),
            New CmdParameter("@idEstudio", idEstudio),
            New CmdParameter("@idCifra", idCifra)}
        EliminaCifraRespuesta = db.ExecuteNonQuery(query, CommandType.Text, param)
    End Function

    ''' <summary>
    ''' Third step: techniques tied to the figure's threat links. It comes after the answer delete,
    ''' which locates answers through these rows.
    ''' </summary>
    Public Function EliminaCifraTecnicaAuditoria(idEmpresa As Integer, idEstudio As Integer, idCifra As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim query As String = "DELETE TecnicaAuditoriaCifraCritica " &
            "FROM EstudioAmenaza " &
            "INNER JOIN Estudio ON Estudio.idEstudio = EstudioAmenaza.idEstudio " &
            "INNER JOIN CifrasCriticas ON CifrasCriticas.idEstudio = Estudio.idEstudio " &
            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCritica = CifrasCriticas.idCifra " &
            "INNER JOIN TecnicaAuditoriaCifraCritica ON TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio = CifrasCriticasPorAmenaza.idCifraCriticaAmenaza AND TecnicaAuditoriaCifraCritica.idCifraAmenazaEstudio = CifrasCriticasPorAmenaza.idCifraCriticaAmenaza " &
            "WHERE Estudio.idEstudio = @idEstudio AND CifrasCriticas.idEmpresa = @idEmpresa AND CifrasCriticas.idCifra = @idCifra"
        Dim param As CmdParameter() = {
            New CmdParameter("@idEmpresa", idEmpresa),
            New CmdParameter("@idEstudio", idEstudio),
            New CmdParameter("@idCifra", idCifra)}
        EliminaCifraTecnicaAuditoria = db.ExecuteNonQuery(query, CommandType.Text, param)
    End Function

    ''' <summary>
    ''' Fourth step: the figure's threat links, which the technique, answer and nonconformity
    ''' deletes all join through.
    ''' </summary>
    Public Function EliminaCifraCifraPorAmenaza(idEmpresa As Integer, idEstudio As Integer, idCifra As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim query As String = "DELETE CifrasCriticasPorAmenaza " &
            "FROM EstudioAmenaza " &
            "INNER JOIN Estudio ON Estudio.idEstudio = EstudioAmenaza.idEstudio " &
            "INNER JOIN CifrasCriticas ON CifrasCriticas.idEstudio = Estudio.idEstudio " &
            "INNER JOIN CifrasCriticasPorAmenaza ON CifrasCriticasPorAmenaza.idCifraCritica = CifrasCriticas.idCifra " &
            "WHERE Estudio.idEstudio = @idEstudio AND CifrasCriticas.idEmpresa = @idEmpresa AND CifrasCriticas.idCifra = @idCifra"
        Dim param As CmdParameter() = {
            New CmdParameter("@idEmpresa", idEmpresa),
            New CmdParameter("@idEstudio", idEstudio),
            New CmdParameter("@idCifra", idCifra)}
        EliminaCifraCifraPorAmenaza = db.ExecuteNonQuery(query, CommandType.Text, param)
    End Function

    ''' <summary>
    ''' Last step, removing the figure row itself. Every earlier figure delete filters on
    ''' CifrasCriticas.idEmpresa and idCifra, so running this first leaves the child rows out of
    ''' their reach.
    ''' </summary>
    Public Function EliminaCifraCifraCritica(idEmpresa As Integer, idEstudio As Integer, idCifra As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim query As String = "DELETE CifrasCriticas " &
            "FROM EstudioAmenaza " &
            "INNER JOIN Estudio ON Estudio.idEstudio = EstudioAmenaza.idEstudio " &
            "INNER JOIN CifrasCriticas ON CifrasCriticas.idEstudio = Estudio.idEstudio " &
            "WHERE Estudio.idEstudio = @idEstudio AND CifrasCriticas.idEmpresa = @idEmpresa AND CifrasCriticas.idCifra = @idCifra"
        Dim param As CmdParameter() = {
            New CmdParameter("@idEmpresa", idEmpresa),
            New CmdParameter("@idEstudio", idEstudio),
            New CmdParameter("@idCifra", idCifra)}
        EliminaCifraCifraCritica = db.ExecuteNonQuery(query, CommandType.Text, param)
    End Function

    'TecnicaAuditoria
    'TecnicaAuditoria>TecnicaSeleccionada
    Public Function EliminaTecnicaTecnicaSeleccionada(idEstudio As Integer, idTecnica As Integer, Optional ByVal Etapa As String = "040407") As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' No joins: a selected technique is matched directly on study, technique and stage. Etapa
        ' defaults to the same '040407' literal the site deletes hard-code, so passing another
        ' value reaches selections of a different stage.
        Dim query As String = "DELETE TecnicasAuditoriaSeleccionada " &
            "WHERE idEstudio = @idEstudio AND idTecnica = @idTecnica AND Etapa = @Etapa"
        Dim param As CmdParameter() = {
            New CmdParameter("@idEstudio", idEstudio),
            New CmdParameter("@idTecnica", idTecnica),
            New CmdParameter("@Etapa", Etapa)}
        EliminaTecnicaTecnicaSeleccionada = db.ExecuteNonQuery(query, CommandType.Text, param)
    End Function

    'TecnicaAuditoria>TecnicaBase
    Public Function EliminaTecnicaTecnica(idEmpresa As Integer, idTecnica As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Scoped by company and technique id only, not by study, so the base technique goes for
        ' every study. Selections in TecnicasAuditoriaSeleccionada are not touched here. An id
        ' owned by a different company matches nothing.
        Dim query As String = "DELETE TecnicaAuditoria " &
            "FROM TecnicaAuditoria " &
            "WHERE TecnicaAuditoria.idEmpresa = @idEmpresa AND TecnicaAuditoria.id = @idTecnica  "
        Dim param As CmdParameter() = {
            New CmdParameter("@idEmpresa", idEmpresa),
            New CmdParameter("@idTecnica", idTecnica)}
        EliminaTecnicaTecnica = db.ExecuteNonQuery(query, CommandType.Text, param)
    End Function

    'Sitios
    'sitios>sitioSeleccionado//hallasgosAuditoria
    'sitios>sitioSeleccionado//evaluacionesCumplimiento
    'sitios>sitioSeleccionado//opinionesPrueba
    'sitios>sitioSeleccionado//respuestasPruebasSustantivas
    'sitios>sitioSeleccionado//NoConforPruebasSustantivas


    Public Function EliminaSitioHallazgo(idEstudio As Integer, idSitio As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Site chain, first group: findings are reached through SitioCheckList and Sitio, so this
        ' runs before those two tables are emptied. The finding row is filtered by its own
        ' idEstudio and by idMenu, not idEtapa. The named @idEstudio appears twice in the query
        ' with a single parameter supplied.
        Dim query As String = "DELETE HallazgosAuditoria " &
            "FROM HallazgosAuditoria " &
            "INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado = HallazgosAuditoria.idSitioSeleccionado " &
            "INNER JOIN Sitio ON Sitio.idSitio = SitioCheckList.idSitio " &
            "WHERE Sitio.idSitio = @idSitio AND Sitio.idEstudio = @idEstudio AND Sitio.idEtapa = '040407' " &
            "AND HallazgosAuditoria.idEstudio = @idEstudio AND HallazgosAuditoria.idMenu = '040407' "
        ' Site deletes take only study and site; the stage is fixed inside each query rather than
        ' passed in.
        Dim param As CmdParameter() = {
            New CmdParameter("@idEstudio", idEstudio),
            New CmdParameter("@idSitio", idSitio)}
        EliminaSitioHallazgo = db.ExecuteNonQuery(query, CommandType.Text, param)
    End Function

    Public Function EliminaSitioEvaluacionCumplimiento(idEstudio As Integer, idSitio As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Compliance evaluations must match the stage literal both on the site and on their own
        ' idEtapa column. Rows of the same site checklist under another stage are kept.
        Dim query As String = "DELETE EvaluacionCumplimientoPorAmenazaYSitio " &
            "FROM EvaluacionCumplimientoPorAmenazaYSitio " &
            "INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado = EvaluacionCumplimientoPorAmenazaYSitio.idSitioSeleccionado " &
            "INNER JOIN Sitio ON Sitio.idSitio = SitioCheckList.idSitio " &
            "WHERE Sitio.idSitio = @idSitio AND Sitio.idEstudio = @idEstudio AND Sitio.idEtapa = '040407' " &
            "AND EvaluacionCumplimientoPorAmenazaYSitio.idEtapa = '040407' "
        Dim param As CmdParameter() = {
            New CmdParameter("@idEstudio", idEstudio),
            New CmdParameter("@idSitio", idSitio)}
        EliminaSitioEvaluacionCumplimiento = db.ExecuteNonQuery(query, CommandType.Text, param)
    End Function

    Public Function EliminaSitioOpinionPruebas(idEstudio As Integer, idSitio As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Test opinions are filtered on stage and study in their own columns as well as through
        ' the site. An opinion stored under another idEstudio survives even when it points at this
        ' site's checklist row.
        Dim query As String = "DELETE OpinionPruebas " &
            "FROM OpinionPruebas " &
            "INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado = OpinionPruebas.idSitioSeleccionado " &
            "INNER JOIN Sitio ON Sitio.idSitio = SitioCheckList.idSitio " &
            "WHERE Sitio.idSitio = @idSitio AND Sitio.idEstudio = @idEstudio AND Sitio.idEtapa = '040407' " &
            "AND OpinionPruebas.idEtapa = '040407' AND OpinionPruebas.idEstudio = @idEstudio "
        Dim param As CmdParameter() = {
            New CmdParameter("@idEstudio", idEstudio),
            New CmdParameter("@idSitio", idSitio)}
        EliminaSitioOpinionPruebas = db.ExecuteNonQuery(query, CommandType.Text, param)
    End Function

    Public Function EliminaSitioNoConformidad(idEstudio As Integer, idSitio As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Nonconformities are reached through their answers, so this must run before
        ' EliminaSitioRespuestaSustantiva. Otherwise the join finds no answers and the
        ' nonconformities remain. Only the Sitio row is stage-filtered here; neither this table
        ' nor the answers is checked for stage.
        Dim query As String = "DELETE NoConformidadPruebaSustantiva " &
            "FROM NoConformidadPruebaSustantiva " &
            "INNER JOIN RespuestaPruebaSustantiva ON RespuestaPruebaSustantiva.idRespuesta = NoConformidadPruebaSustantiva.idRespuesta " &
            "INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado = RespuestaPruebaSustantiva.idSitioSeleccionado " &
            "INNER JOIN Sitio ON Sitio.idSitio = SitioCheckList.idSitio " &
            "WHERE Sitio.idSitio = @idSitio AND Sitio.idEstudio = @idEstudio AND Sitio.idEtapa = '040407' "
        Dim param As CmdParameter() = {
            New CmdParameter("@idEstudio", idEstudio),
            New CmdParameter("@idSitio", idSitio)}
        EliminaSitioNoConformidad = db.ExecuteNonQuery(query, CommandType.Text, param)
    End Function

    Public Function EliminaSitioRespuestaSustantiva(idEstudio As Integer, idSitio As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Answers are matched through the site checklist and are not stage-filtered themselves.
        ' This runs after the nonconformity delete and before EliminaSitioSitioSeleccionado.
        Dim query As String = "DELETE RespuestaPruebaSustantiva " &
            "FROM RespuestaPruebaSustantiva " &
            "INNER JOIN SitioCheckList ON SitioCheckList.idSitioSeleccionado = RespuestaPruebaSustantiva.idSitioSeleccionado " &
            "INNER JOIN Sitio ON Sitio.idSitio = SitioCheckList.idSitio " &
            "WHERE Sitio.idSitio = @idSitio AND Sitio.idEstudio = @idEstudio AND Sitio.idEtapa = '040407' "
        Dim param As CmdParameter() = {
            New CmdParameter("@idEstudio", idEstudio),
            New CmdParameter("@idSitio", idSitio)}
        EliminaSitioRespuestaSustantiva = db.ExecuteNonQuery(query, CommandType.Text, param)
    End Function

    Public Function EliminaSitioSitioSeleccionado(idEstudio As Integer, idSitio As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' The selected-site checklist rows that the finding, evaluation, opinion, nonconformity
        ' and answer deletes all join through. They must all run first, and this must run before
        ' EliminaSitioSitio removes the Sitio row used in this join.
        Dim query As String = "DELETE SitioCheckList " &
            "FROM SitioCheckList " &
            "INNER JOIN Sitio ON Sitio.idSitio = SitioCheckList.idSitio " &
            "WHERE Sitio.idSitio = @idSitio AND Sitio.idEstudio = @idEstudio AND Sitio.idEtapa = '040407' "
        Dim param As CmdParameter() = {
            New CmdParameter("@idEstudio", idEstudio),
            New CmdParameter("@idSitio", idSitio)}
        EliminaSitioSitioSeleccionado = db.ExecuteNonQuery(query, CommandType.Text, param)
    End Function
    Public Function EliminaSitioSitio(idEstudio As Integer, idSitio As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Last step, a plain delete without joins. It uses the same study, site and '040407'
        ' filter that every other site delete applies to Sitio, so all of them target the same
        ' site row.
        Dim query As String = "DELETE FROM Sitio " &
            "WHERE idSitio = @idSitio AND idEstudio = @idEstudio AND idEtapa = '040407' "
        Dim param As CmdParameter() = {
            New CmdParameter("@idEstudio", idEstudio),
            New CmdParameter("@idSitio", idSitio)}
        EliminaSitioSitio = db.ExecuteNonQuery(query, CommandType.Text, param)
    End Function
End Class
End Namespace
