' Reads and writes audit follow-up records: internal follow-ups live in
' seguimientoTrabajosAuditoria, external ones in seguimientoEmpresas, and the counting reports
' read the candidate tables TrabajoAudCANDidato and TrabajoAudCANDidatointernas. Every method gets
' its own IDataBase from LocalizadorAccesoDatos, builds parameterized SQL text, runs it, and
' copies the first result table into the TblSeguimiento table of a typed dataset or returns a
' single count. Optional filters follow one pattern: a 0 or "" argument is sent as DBNull, and the
' SQL isnull(@p, column) then compares the column with itself so that the filter no longer
' restricts rows. The two save entry points look at the first row's idSeguimiento to choose
' between an insert, which writes the new identity back into the row, and an update limited to one
' company and fiscal year. No state is kept between calls.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace audPlaneacionAuditoria
  ''' <summary>
  ''' Has no fields, so calls do not depend on each other and need no particular order.
  ''' </summary>
  Public Class audDaoSeguimiento
    Implements Com.Alvozo.AccesoDatos.audPlaneacionAuditoria.IaudDaoSeguimiento
    ''' <summary>
    ''' Consulta los seguimientos que ha tenido una auditoría externa
    ''' en un año fiscal determinado
    ''' </summary>
    ''' <param name="idempresa">La empresa de la que se consultará el seguimiento, 0 o null para todas</param>
    ''' <param name="annoFiscal">Año fiscal en el que se buscará el seguimiento</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConsultarSeguimientosExternas(ByVal idempresa As Integer, ByVal idEmpresaAuditora As Integer, ByVal annoFiscal As Integer) As LogicaNegocio.DsSeguimientoExternas Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoSeguimiento.ConsultarSeguimientosExternas
      ' The service is looked up again on every call; nothing is cached on the instance.
      Dim db As IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
      ' With ANSI null handling, isnull(@idempresa, idEmpresa) becomes idEmpresa = idEmpresa when
      ' the parameter is NULL, which keeps every row whose idEmpresa is not NULL. Rows where
      ' idEmpresa is itself NULL still drop out. The auditor and the fiscal year filters are
      ' always applied.
      Dim Query As String = " select idSeguimiento, idEmpresa,  fechaseguimiento, porcentajeAvance, descripcionAvance, comentarios, idSupervisor " & _
                "FROM seguimientoEmpresas " & _
                "WHERE idEmpresa = isnull(@idempresa,idEmpresa)  and idempresaAuditora=@idEmpresaAuditora  and annoFiscal= @annoFiscal"
      Dim ds As New LogicaNegocio.DsSeguimientoExternas
      Dim dataResult As New DataSet
      Dim params(2) As CmdParameter
      ' 0 is the "all companies" marker: it becomes DBNull so the isnull in the WHERE clause stops
      ' filtering. For example, idempresa = 0, idEmpresaAuditora = 4, annoFiscal = 2 returns the
      ' auditor's follow-ups for every company in that year.
      If idempresa = 0 Then
        params(0) = New CmdParameter("@idempresa", DBNull.Value)
      Else
        params(0) = New CmdParameter("@idempresa", idempresa)
      End If

      params(1) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
      params(2) = New CmdParameter("@annoFiscal", annoFiscal)
      db.ExecuteQuery(dataResult, Query, CommandType.Text, params)
      ' Only the first result table is read. Its rows are merged into the typed TblSeguimiento, so
      ' callers get typed rows instead of the untyped DataSet.
      ds.TblSeguimiento.Merge(dataResult.Tables(0))
      Return ds
    End Function
    ''' <summary>
    ''' Consulta los seguimientos que ha tenido una auditoría externa
    ''' en un año fiscal determinado
    ''' </summary>
    ''' <param name="idempresa">La empresa de la que se consultará el seguimiento, 0 o null para todas</param>
    ''' <param name="annoFiscal">Año fiscal en el que se buscará el seguimiento</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConsultarSeguimientosExternasporidTrabajo(ByVal idempresa As Integer, ByVal idTrabajo As Integer, ByVal idEmpresaAuditora As String, ByVal annoFiscal As Integer) As LogicaNegocio.DsSeguimientoExternas Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoSeguimiento.ConsultarSeguimientosExternasporidTrabajo
      Dim db As IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
      ' All three of company, work and auditor are optional here through isnull, and only
      ' annoFiscal always filters. The auditor id arrives as a String, so its "no filter" value is
      ' "" rather than 0.
      Dim Query As String = " select idSeguimiento, idEmpresa,  fechaseguimiento, porcentajeAvance, descripcionAvance, comentarios, idSupervisor " & _
                "FROM seguimientoEmpresas " & _
                "WHERE idEmpresa = isnull(@idempresa,idEmpresa) and idtrabajo = isnull(@idtrabajo,idtrabajo)  and idempresaAuditora=isnull(@idEmpresaAuditora,idempresaAuditora)  and annoFiscal= @annoFiscal"
      Dim ds As New LogicaNegocio.DsSeguimientoExternas
      Dim dataResult As New DataSet
      Dim params(3) As CmdParameter
      ' Each optional argument is checked on its own, so any combination works. For example, (0,
      ' 7, "", year) gives work 7's follow-ups from every company and auditor in that year.
      If idempresa = 0 Then
        params(0) = New CmdParameter("@idempresa", DBNull.Value)
      Else
        params(0) = New CmdParameter("@idempresa", idempresa)
      End If
      If idTrabajo = 0 Then
        params(1) = New CmdParameter("@idtrabajo", DBNull.Value)
      Else
        params(1) = New CmdParameter("@idtrabajo", idTrabajo)
      End If
      ' Only the exact empty string selects the NULL path. Any other text, including spaces, is
      ' passed as the parameter value.
      If idEmpresaAuditora = "" Then
        params(2) = New CmdParameter("@idEmpresaAuditora", DBNull.Value)
      Else
        params(2) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
      End If

      ' The fiscal year has no "all" value; 0 is sent as a real year and matches only rows stored
      ' with 0.
      params(3) = New CmdParameter("@annoFiscal", annoFiscal)
      db.ExecuteQuery(dataResult, Query, CommandType.Text, params)
      ds.TblSeguimiento.Merge(dataResult.Tables(0))
      Return ds
    End Function
    ''' <summary>
    ''' Counts the external work candidates for one auditor, one audited company and one year. All
    ''' three filters are mandatory equalities.
    ''' </summary>
    Public Function reporteTotalcantidadTrabajoAuditoriaexternas(ByVal idempresa As Integer, ByVal annoFiscal As Integer, ByVal idempresaauditada As Integer) As Integer Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoSeguimiento.reporteTotalcantidadTrabajoAuditoriaexternas

      Dim db As IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

      ' COUNT(1) with no GROUP BY always yields exactly one row, so Rows(0) below always exists.
      ' When nothing matches, the count is 0 rather than an empty result.
      Dim Query As String = " SELECT  COUNT(1) as cantidadauditorias  " & _
                " FROM TrabajoAudCANDidato  " & _
                " WHERE TrabajoAudCANDidato.idEmpresaAuditada=@idEmpresaAuditada " & _
                "   AND TrabajoAudCANDidato.annofiscal=@annofiscal   " & _
                "    AND TrabajoAudCANDidato.idempresaAuditora=@idEmpresaAuditora     "


      Dim Result As New DataSet
      Dim params(2) As CmdParameter

      ' The idempresa argument is bound to @idEmpresaAuditora, so it filters the idempresaAuditora
      ' column.
      params(0) = New CmdParameter("@idEmpresaAuditora", idempresa)
      params(1) = New CmdParameter("@annoFiscal", annoFiscal)
      params(2) = New CmdParameter("@idEmpresaAuditada", idempresaauditada)


      db.ExecuteQuery(Result, Query, CommandType.Text, params)
      ' The single cell of the single row is converted to Integer. For example, three matching
      ' candidate rows give 3.
      Return CInt(Result.Tables(0).Rows(0).Item(0))
    End Function

    ''' <summary>
    ''' Counts the internal work candidates of one auditor in one year. Like the external count, it
    ''' always returns one row and gives 0 when nothing matches.
    ''' </summary>
    Public Function reporteTotalcantidadTrabajoAuditoriainternas(ByVal idempresa As Integer, ByVal annoFiscal As Integer) As Integer Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoSeguimiento.reporteTotalcantidadTrabajoAuditoriainternas

      Dim db As IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

      Dim Query As String = " SELECT  COUNT(1) as cantidadauditorias  " & _
                " FROM TrabajoAudCANDidatointernas  " & _
                " WHERE      TrabajoAudCANDidatointernas.annofiscal=@annofiscal   " & _
                "    AND TrabajoAudCANDidatointernas.idempresaAuditora=@idEmpresaAuditora     "


      Dim Result As New DataSet
      Dim params(1) As CmdParameter

      params(0) = New CmdParameter("@idEmpresaAuditora", idempresa)
      params(1) = New CmdParameter("@annoFiscal", annoFiscal)

      db.ExecuteQuery(Result, Query, CommandType.Text, params)
      Return CInt(Result.Tables(0).Rows(0).Item(0))
    End Function

    ''' <summary>
    ''' Groups the internal candidates of one auditor and year by the state of their latest
    ''' follow-up. Candidates with no matching follow-up are counted under 'I'.
    ''' </summary>
    Public Function reportecantidadTrabajoAuditoria(ByVal idempresa As Integer, ByVal annoFiscal As Integer) As LogicaNegocio.DsSeguimiento Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoSeguimiento.reportecantidadTrabajoAuditoria
      Dim db As IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

      ' The year and company conditions sit in the ON clause, so they only limit which follow-ups
      ' can attach. They never remove candidates, which the WHERE clause selects. The MAX subquery
      ' matches on the work id alone, so the latest date is taken across every year and company.
      ' If that latest row fails the ON filters, nothing attaches and the candidate falls into
      ' 'I'. Two follow-ups that share the latest date both attach, adding that candidate twice.
      ' Example: three candidates, one whose latest estado is 'T' and two without follow-ups, give
      ' (1,'T') and (2,'I').
      Dim Query As String = " SELECT  COUNT(1) as cantidadauditorias, ISNULL( estado,'I') as estado " & _
                " FROM TrabajoAudCANDidatointernas  " & _
                "LEFT JOIN seguimientoTrabajosAuditoria  on seguimientoTrabajosAuditoria.idTrabajoAuditoria=TrabajoAudCANDidatointernas.idTrabajoAudCandidato " & _
                " AND seguimientoTrabajosAuditoria.FechaSeguimiento = (   " & _
            "      Select MAX(MAximaFecha.FechaSeguimiento)  " & _
            "					  FROM seguimientoTrabajosAuditoria AS MAximaFecha    " & _
            "					  WHERE MAximaFecha.idTrabajoAuditoria  = seguimientoTrabajosAuditoria.idTrabajoAuditoria )  " & _
                "                        AND seguimientoTrabajosAuditoria.annoFiscal=@annoFiscal   " & _
                "                        AND seguimientoTrabajosAuditoria.idEmpresa=@idempresaAuditora  " & _
                "  WHERE TrabajoAudCANDidatointernas.annoFiscal=@annoFiscal  " & _
                "   AND TrabajoAudCANDidatointernas.idEmpresaaUDITORA=@idempresaAuditora  " & _
                " GROUP BY  ISNULL( estado,'I') "


      Dim Result As New LogicaNegocio.DsSeguimiento
      Dim READ As New DataSet
      Dim params(1) As CmdParameter

      ' @idEmpresaAuditora and @annoFiscal each appear twice in the text: once in the join and
      ' once in WHERE. The same value feeds both places, so the follow-ups counted belong to the
      ' same auditor and year as the candidates.
      params(0) = New CmdParameter("@idEmpresaAuditora", idempresa)
      params(1) = New CmdParameter("@annoFiscal", annoFiscal)

      db.ExecuteQuery(READ, Query, CommandType.Text, params)
      ' Returns one TblSeguimiento row per distinct state, with cantidadauditorias and estado as
      ' columns.
      Result.TblSeguimiento.Merge(READ.Tables(0))
      Return Result
    End Function
    ''' <summary>
    ''' This is the external counterpart of the report above. Counts are grouped by state and also
    ''' by audited company, company name, sector id and sector name. idEmpresaAuditada = 0 means
    ''' every audited company of the auditor.
    ''' </summary>
    Public Function reportecantidadTrabajoAuditoriaExternas(ByVal idEmpresaAuditada As Integer, ByVal annoFiscal As Integer, ByVal idEmpresaAuditora As Integer) As LogicaNegocio.DsSeguimientoExternas Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoSeguimiento.reportecantidadTrabajoAuditoriaExternas
      Dim db As IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

      ' The latest date is computed per audited company within the auditor and year, not per work
      ' item. A candidate's follow-up attaches only when its date equals its company's latest
      ' date, so older follow-ups of other works of that company count as 'I'. Empresa and sector
      ' are LEFT JOINed, so a candidate whose company or sector row is missing still counts, with
      ' NULL names in its group.
      Dim Query As String = " SELECT  COUNT(1) as cantidadauditorias, isnull(estado ,'I' ) as estado  " & _
                " ,TrabajoAudCANDidato.idEmpresaAuditada,empresa.nombreempresa  " & _
                "   ,empresa.idSector, sectorEcONomico.nombresector  " & _
                "                FROM TrabajoAudCANDidato    " & _
                " LEFT JOIN seguimientoEmpresas  " & _
                " ON seguimientoEmpresas.idTrabajo=TrabajoAudCANDidato.idTrabajoAudCANDidato    " & _
                " AND seguimientoEmpresas.annofiscal=@annofiscal     " & _
                "   AND seguimientoEmpresas.idempresaAuditora=@idEmpresaAuditora   " & _
                "  and seguimientoEmpresas.idEmpresa=isnull(@idEmpresaAuditada,seguimientoEmpresas.idEmpresa)   " & _
                " AND seguimientoEmpresas.FechaSeguimiento = (        " & _
                "Select MAX(MAximaFecha.FechaSeguimiento)     " & _
                "			 FROM seguimientoEmpresas AS MAximaFecha     " & _
                "			 WHERE MAximaFecha.idEmpresa  = seguimientoempresas.idempresa    " & _
                "				AND MAximaFecha.annofiscal=@annofiscal        " & _
                "				AND MAximaFecha.idempresaAuditora=@idEmpresaAuditora    " & _
                "				AND MAximaFecha.idEmpresa=isnull(@idEmpresaAuditada,MAximaFecha.idEmpresa)   )  " & _
                "LEFT JOIN empresa ON   TrabajoAudCANDidato.idEmpresaAuditada=empresa.idEmpresa   " & _
                " LEFT JOIN sectorEcONomico ON empresa.idSector=sectorEcONomico.idSector    " & _
                "   WHERE   TrabajoAudCANDidato.idEmpresaAuditada=isnull(@idEmpresaAuditada,TrabajoAudCANDidato.idEmpresaAuditada)    " & _
                " AND TrabajoAudCANDidato.annofiscal=@annofiscal     " & _
                "   AND TrabajoAudCANDidato.idempresaAuditora=@idEmpresaAuditora    " & _
                " GROUP BY  isnull(estado ,'I' ) ,TrabajoAudCANDidato.idEmpresaAuditada,empresa.nombreempresa,empresa.idSector, sectorEcONomico.nombresector   "

      Dim Result As New LogicaNegocio.DsSeguimientoExternas
      Dim READ As New DataSet
      Dim params(2) As CmdParameter

      ' The same NULL value disables three filters at once: the main WHERE, the join condition and
      ' the MAX subquery. This keeps the "all companies" case consistent across them.
      If idEmpresaAuditada = 0 Then
        params(0) = New CmdParameter("@idEmpresaAuditada", DBNull.Value)
      Else
        params(0) = New CmdParameter("@idEmpresaAuditada", idEmpresaAuditada)
      End If

      params(1) = New CmdParameter("@annoFiscal", annoFiscal)
      params(2) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
      db.ExecuteQuery(READ, Query, CommandType.Text, params)
      ' The grouped rows go into the external typed table. Each row carries a count, a state and
      ' the company and sector columns.
      Result.TblSeguimiento.Merge(READ.Tables(0))
      Return Result
    End Function
    ''' <summary>
    ''' Consulta el estado actual de los seguimientos de todas las empresas
    ''' auditoras, en un año fiscal determinado
    ''' </summary>
    ''' <param name="annofiscal">Año fiscal en el que se hará la consulta</param>
    ''' <param name="idTrabajo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReporteEstadoSeguimientosExternas(ByVal annofiscal As Integer, ByVal idEmpresaAuditora As Integer, Optional ByVal idTrabajo As String = "") As LogicaNegocio.DsSeguimientoExternas Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoSeguimiento.ReporteEstadoSeguimientosExternas
      ' Returns the latest external follow-up of each company for one auditor and year, with
      ' company, sector and work names attached. A non-empty idTrabajo restricts the result to
      ' that work.
      Dim db As IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

      ' The MAX subquery correlates only on idEmpresa, so "latest" is the newest follow-up of that
      ' company across every year and auditor. A company whose newest follow-up belongs to another
      ' year or auditor does not appear at all. The last condition compares the joined candidate
      ' key with @idTrabajo or, when it is NULL, with si.idTrabajo. That equality only holds when
      ' the LEFT JOIN found a candidate, so follow-ups without a matching candidate are excluded
      ' even when no work filter is given.
      Dim Query As String = " SELECT si.fechaseguimiento,si.idEmpresa, " & _
                " si.porcentajeavance,si.descripcionavance,si.comentarios, " & _
                " si.estado, ta.NombreEmpresa, " & _
                " si.idTrabajo, tc.nombreTrabajo, ta.idsector, se.nombreSector " & _
                " FROM seguimientoEmpresas si " & _
                " LEFT join Empresa ta " & _
                " ON si.idEmpresa=ta.idempresa " & _
                " left join SectorEconomico se " & _
                " on se.idSector=ta.idsector " & _
                " left join TrabajoAudCandidato tc " & _
                " on si.idTrabajo=idTrabajoAudCandidato " & _
                " WHERE si.FechaSeguimiento = ( " & _
                " Select MAX(MAximaFecha.FechaSeguimiento)  " & _
                " FROM seguimientoempresas AS MaximaFecha  " & _
                " WHERE MaximaFecha.idempresa  = si.idEmpresa )  " & _
                " AND si.annofiscal=@annoFiscal " & _
                " AND si.idempresaAuditora= @idEmpresaAuditora" & _
                " AND idTrabajoAudCandidato = isnull (@idTrabajo,si.idTrabajo)  "

      Dim Result As New LogicaNegocio.DsSeguimientoExternas
      Dim READ As New DataSet
      Dim params(2) As CmdParameter

      params(0) = New CmdParameter("@annoFiscal", annofiscal)
      params(1) = New CmdParameter("@idEmpresaAuditora", idEmpresaAuditora)
      ' idTrabajo is optional with a default of ""; that value is sent as NULL. Any other text is
      ' passed as is and compared by the database with the numeric key.
      If idTrabajo = "" Then
        params(2) = New CmdParameter("@idTrabajo", DBNull.Value)
      Else
        params(2) = New CmdParameter("@idTrabajo", idTrabajo)
      End If
      db.ExecuteQuery(READ, Query, CommandType.Text, params)
      Result.TblSeguimiento.Merge(READ.Tables(0))
      Return Result
    End Function
    ''' <summary>
    ''' Consulta el estado actual de los seguimientos de todos los proyectos
    ''' de una empresa auditada en un año fiscal determinado
    ''' </summary>
    ''' <param name="idEmpresa">Empresa de la que se obtendrán los seguimientos</param>
    ''' <param name="annoFiscal">Año fiscal en el que se hará la consulta</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ReporteEstadoSeguimientos(ByVal idEmpresa As Integer, ByVal annoFiscal As Integer, Optional ByVal idTrabajo As String = "") As LogicaNegocio.DsSeguimiento Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoSeguimiento.ReporteEstadoSeguimientos
      ' Internal counterpart of the report above. It returns the latest follow-up per work item of
      ' one company and year, joined to the work name.
      Dim db As IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

      ' Unlike the external report, the MAX subquery is limited to the same year and company, so
      ' each work's latest date is found within the requested scope. The INNER join drops
      ' follow-ups whose work has no TrabajoAuditoria row. Several follow-ups on the same latest
      ' date all appear.
      Dim Query As String = " SELECT si.fechaseguimiento,si.idTrabajoAuditoria, " & _
                " si.porcentajeavance,si.descripcionavance,si.comentarios,           " & _
                " si.estado, ta.NombreTrabajoAuditoria" & _
                " FROM seguimientoTrabajosAuditoria si " & _
                " INNER join TrabajoAuditoria ta " & _
                " ON si.idTrabajoAuditoria=ta.idTrabajoAuditoria " & _
                " AND si.FechaSeguimiento = (" & _
                "    SELECT MAX(MAximaFecha.FechaSeguimiento)					 " & _
                " FROM seguimientoTrabajosAuditoria AS MaximaFecha " & _
                "					 WHERE MaximaFecha.idTrabajoAuditoria  = si.idTrabajoAuditoria " & _
                " AND MAximaFecha.annoFiscal=@annoFiscal  " & _
                " And MAximaFecha.idempresa=@idEmpresa " & _
                " ) AND si.annoFiscal=@annoFiscal" & _
                " AND si.idempresa=@idEmpresa " & _
                " AND si.idTrabajoAuditoria = isnull (@idTrabajo,si.idTrabajoAuditoria)  "

      Dim Result As New LogicaNegocio.DsSeguimiento
      Dim READ As New DataSet
      Dim params(2) As CmdParameter


      ' idEmpresa and annoFiscal are always applied; only the work filter can be switched off.
      params(0) = New CmdParameter("@idEmpresa", idEmpresa)
      params(1) = New CmdParameter("@annofiscal", annoFiscal)
      ' An empty idTrabajo means every work item of the company; otherwise the string is sent as
      ' the work id.
      If idTrabajo = "" Then
        params(2) = New CmdParameter("@idTrabajo", DBNull.Value)
      Else
        params(2) = New CmdParameter("@idTrabajo", idTrabajo)
      End If
      db.ExecuteQuery(READ, Query, CommandType.Text, params)
      Result.TblSeguimiento.Merge(READ.Tables(0))
      Return Result
    End Function
    ''' <summary>
    ''' Lists every follow-up, not only the latest, of one company and year from the internal table.
    ''' idTrabajo = 0 widens it to all work items.
    ''' </summary>
    Public Function ConsultarSeguimientos(ByVal idTrabajo As Integer, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) _
             As LogicaNegocio.DsSeguimiento Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoSeguimiento.ConsultarSeguimientos
      Dim db As IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
      Dim Query As String = _
      "  SELECT idSeguimiento, idTrabajoAuditoria, " & _
                 " fechaseguimiento, porcentajeAvance, descripcionAvance, comentarios, idSupervisor " & _
                 " FROM seguimientoTrabajosAuditoria " & _
                 " WHERE idTrabajoAuditoria = isnull(@idTrabajoAuditoria,idTrabajoAuditoria) " & _
                 " AND idEmpresa=@idEmpresa " & _
                 " AND annoFiscal=@annofiscal "



      Dim ds As New LogicaNegocio.DsSeguimiento
      Dim dataResult As New DataSet
      Dim params(2) As CmdParameter
      ' 0 becomes NULL, and isnull in the query then matches any non-NULL idTrabajoAuditoria. For
      ' example, (0, 5, y) lists all of company 5's follow-ups in year y.
      If idTrabajo = 0 Then
        params(0) = New CmdParameter("@idTrabajoAuditoria", DBNull.Value)
      Else
        params(0) = New CmdParameter("@idTrabajoAuditoria", idTrabajo)
      End If
      params(1) = New CmdParameter("@idempresa", idEmpresa)
      params(2) = New CmdParameter("@annofiscal", annoFiscal)
      db.ExecuteQuery(dataResult, Query, CommandType.Text, params)
      ds.TblSeguimiento.Merge(dataResult.Tables(0))
      Return ds
    End Function

    ''' <summary>
    ''' Saves only the first row of TblSeguimiento and requires that row to exist. A NULL or
    ''' non-positive idSeguimiento means a new record; a positive one means an existing record. For
    ''' example, idSeguimiento = 0 inserts and 15 updates row 15.
    ''' </summary>
    Public Function GuardarSeguimiento(ByVal seguimiento As Com.Alvozo.LogicaNegocio.DsSeguimiento, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Integer Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoSeguimiento.GuardarSeguimiento
      Dim db As IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

      ' The null check must come first: reading idSeguimiento from a typed row whose value is
      ' DBNull throws, so IsidSeguimientoNull guards the comparison.
      If Not seguimiento.TblSeguimiento(0).IsidSeguimientoNull Then
        If seguimiento.TblSeguimiento(0).idSeguimiento > 0 Then
          Return Actualizarseguimiento(seguimiento, idEmpresa, annoFiscal)
        Else
          Return Insertarseguimiento(seguimiento, idEmpresa, annoFiscal)
        End If
      Else
        Return Insertarseguimiento(seguimiento, idEmpresa, annoFiscal)


      End If

    End Function
    ''' <summary>
    ''' Inserta el seguimiento de una auditoría
    ''' </summary>
    ''' <param name="idEmpresa">Empresa auditada donde se está realizando la auditoría</param>
    ''' <param name="annoFiscal">Año fiscal para el cual se está realizando la auditoría</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Insertarseguimiento(ByVal seguimiento As LogicaNegocio.DsSeguimiento, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Integer
      ' Inserts the first row plus the company and year arguments. The two statements run in one
      ' call so that SCOPE_IDENTITY returns the key created by this INSERT.
      Dim db As IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

      ' SCOPE_IDENTITY is SQL Server's identity value from the same scope. Triggers that insert
      ' elsewhere do not change it.
      Dim Query As String = _
      "INSERT INTO seguimientoTrabajosAuditoria (	idTrabajoAuditoria, fechaseguimiento, porcentajeAvance, descripcionAvance, comentarios, idSupervisor , estado,idEmpresa,annofiscal)" & _
                " VALUES( @idTrabajoAuditoria, @fechaseguimiento, @porcentajeAvance, @descripcionAvance, @comentarios, @idSupervisor , @estado,@idEmpresa,@annofiscal); SELECT SCOPE_IDENTITY();"

      Dim params(8) As CmdParameter
      params(0) = New CmdParameter("@idTrabajoAuditoria", seguimiento.TblSeguimiento(0).idTrabajoAuditoria)
      params(1) = New CmdParameter("@fechaseguimiento", seguimiento.TblSeguimiento(0).fechaseguimiento)
      params(2) = New CmdParameter("@porcentajeAvance", seguimiento.TblSeguimiento(0).porcentajeAvance)
      params(3) = New CmdParameter("@descripcionAvance", seguimiento.TblSeguimiento(0).descripcionAvance)
      params(4) = New CmdParameter("@comentarios", seguimiento.TblSeguimiento(0).comentarios)
      params(5) = New CmdParameter("@idSupervisor", seguimiento.TblSeguimiento(0).idSupervisor)
      params(6) = New CmdParameter("@estado", seguimiento.TblSeguimiento(0).estado)
      params(7) = New CmdParameter("@idEmpresa", idEmpresa)
      params(8) = New CmdParameter("@annoFiscal", annoFiscal)

      ' ExecuteScalar returns the SELECT's value, which CInt converts to Integer.
      Dim id As Integer = CInt(db.ExecuteScalar(Query, CommandType.Text, params))
      ' The new key is written back into the caller's row. Saving the same dataset again therefore
      ' goes down the update path instead of creating a duplicate.
      seguimiento.TblSeguimiento(0).idSeguimiento = id
      Return id
    End Function
    ''' <summary>
    ''' Actualiza el seguimiento de una auditoría
    ''' </summary>
    ''' <param name="idEmpresa">Empresa auditada donde se está realizando la auditoría</param>
    ''' <param name="annoFiscal">Año fiscal para el cual se está realizando la auditoría</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Actualizarseguimiento(ByVal seguimiento As LogicaNegocio.DsSeguimiento, ByVal idEmpresa As Integer, ByVal annoFiscal As Integer) As Integer
      ' The WHERE clause also requires idEmpresa and annoFiscal, so an id from another company or
      ' year changes nothing. The SET list leaves fechaseguimiento, idSupervisor, idEmpresa and
      ' annoFiscal as they were stored.
      Dim Query As String = _
      "UPDATE seguimientoTrabajosAuditoria SET idTrabajoAuditoria = @idTrabajoAuditoria, " & _
      "porcentajeAvance = @porcentajeAvance, descripcionAvance = @descripcionAvance, comentarios = @comentarios, " & _
      "estado = @estado " & _
      "WHERE idSeguimiento = @idseguimiento " & _
      "AND idEmpresa=@idEmpresa AND annoFiscal=@annoFiscal "
      Dim db As AccesoDatos.IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
      Dim params(9) As CmdParameter
      params(0) = New CmdParameter("@idTrabajoAuditoria", seguimiento.TblSeguimiento(0).idTrabajoAuditoria)
      params(1) = New CmdParameter("@fechaseguimiento", seguimiento.TblSeguimiento(0).fechaseguimiento)
      params(2) = New CmdParameter("@porcentajeAvance", seguimiento.TblSeguimiento(0).porcentajeAvance)
      params(3) = New CmdParameter("@descripcionAvance", seguimiento.TblSeguimiento(0).descripcionAvance)
      params(4) = New CmdParameter("@comentarios", seguimiento.TblSeguimiento(0).comentarios)
      params(5) = New CmdParameter("@idSupervisor", seguimiento.TblSeguimiento(0).idSupervisor)
      params(6) = New CmdParameter("@idSeguimiento", seguimiento.TblSeguimiento(0).idSeguimiento)
      params(7) = New CmdParameter("@estado", seguimiento.TblSeguimiento(0).estado)
      params(8) = New CmdParameter("@idEmpresa", idEmpresa)
      params(9) = New CmdParameter("@annoFiscal", annoFiscal)
      ' The count of affected rows is not read. The method returns the row's id whether or not any
      ' record matched.
      db.ExecuteCommand(Query, CommandType.Text, params)

      Return seguimiento.TblSeguimiento(0).idSeguimiento
    End Function

    ''' <summary>
    ''' Same insert-or-update routing as GuardarSeguimiento, for external follow-ups. The company
    ''' argument is the auditor, and the audited company comes from the row's idEmpresa. The
    ''' database service obtained here is handed to the helper that runs the SQL.
    ''' </summary>
    Public Function GuardarSeguimientoExternas(ByVal seguimiento As Com.Alvozo.LogicaNegocio.DsSeguimientoExternas, ByVal idEmpresaAuditora As Integer, ByVal annoFiscal As Integer) As Integer Implements AccesoDatos.audPlaneacionAuditoria.IaudDaoSeguimiento.GuardarSeguimientoExternas
      Dim db As IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

      ' Checking for null before reading idSeguimiento avoids the typed-row exception on DBNull.
      ' NULL and values of 0 or below both insert.
      If Not seguimiento.TblSeguimiento(0).IsidSeguimientoNull Then
        If seguimiento.TblSeguimiento(0).idSeguimiento > 0 Then
          Return ActualizarseguimientoExternas(seguimiento, db, idEmpresaAuditora, annoFiscal)
        Else
          Return InsertarseguimientoExternas(seguimiento, db, idEmpresaAuditora, annoFiscal)
        End If
      Else
        Return InsertarseguimientoExternas(seguimiento, db, idEmpresaAuditora, annoFiscal)
      End If

    End Function
    ''' <summary>
    ''' Inserte el seguimiento de una auditoría externa
    ''' </summary>
    ''' <param name="idEmpresaAuditora">Empresa que audita donde se está realizando la auditoría</param>
    ''' <param name="annoFiscal">Año fiscal para el cual se está realizando la auditoría</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function InsertarseguimientoExternas(ByVal seguimiento As LogicaNegocio.DsSeguimientoExternas, ByVal db As IDataBase, ByVal idEmpresaAuditora As Integer, ByVal annoFiscal As Integer) As Integer
      ' Both statements run in one call so that SCOPE_IDENTITY returns the identity of this INSERT
      ' into seguimientoEmpresas.
      Dim Query As String = _
      "INSERT INTO seguimientoEmpresas (	idTrabajo,idEmpresa, fechaseguimiento, porcentajeAvance, descripcionAvance, comentarios, idSupervisor , estado,annofiscal,idEmpresaAuditora)" & _
                " VALUES( @idTrabajo ,@idEmpresa, @fechaseguimiento, @porcentajeAvance, @descripcionAvance, @comentarios, @idSupervisor , @estado,@annoFiscal,@idempresaAuditora); SELECT SCOPE_IDENTITY();"

      Dim params(9) As CmdParameter
      params(0) = New CmdParameter("@idEmpresa", seguimiento.TblSeguimiento(0).idEmpresa)
      params(1) = New CmdParameter("@fechaseguimiento", seguimiento.TblSeguimiento(0).fechaseguimiento)
      params(2) = New CmdParameter("@porcentajeAvance", seguimiento.TblSeguimiento(0).porcentajeAvance)
      params(3) = New CmdParameter("@descripcionAvance", seguimiento.TblSeguimiento(0).descripcionAvance)
      params(4) = New CmdParameter("@comentarios", seguimiento.TblSeguimiento(0).comentarios)
      params(5) = New CmdParameter("@idSupervisor", seguimiento.TblSeguimiento(0).idSupervisor)
      params(6) = New CmdParameter("@estado", seguimiento.TblSeguimiento(0).estado)
      ' The row's idTrabajoAuditoria column supplies the idTrabajo column of the external table.
      params(7) = New CmdParameter("@idTrabajo", seguimiento.TblSeguimiento(0).idTrabajoAuditoria)
      params(8) = New CmdParameter("@annoFiscal", annoFiscal)
      params(9) = New CmdParameter("@idempresaAuditora", idEmpresaAuditora)

      ' The new key is converted to Integer and stored back in the row. A later save of the same
      ' dataset then updates this record.
      Dim id As Integer = CInt(db.ExecuteScalar(Query, CommandType.Text, params))
      seguimiento.TblSeguimiento(0).idSeguimiento = id
      Return id
    End Function
    ''' <summary>
    ''' Actualiza el seguimiento existente de una auditoria externa
    ''' </summary>
    ''' <param name="idEmpresaAuditora">Empresa que audita</param>
    ''' <param name="annoFiscal">Año fiscal en el que se realiza la auditoría</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ActualizarseguimientoExternas(ByVal seguimiento As LogicaNegocio.DsSeguimientoExternas, ByVal db As IDataBase, ByVal idEmpresaAuditora As Integer, ByVal annoFiscal As Integer) As Integer
      ' The update is limited to records of the given auditor and year, and it may move the
      ' follow-up to another audited company or work through idEmpresa and idTrabajo.
      ' fechaseguimiento and idSupervisor are not in the SET list, so they keep their stored
      ' values.
      Dim Query As String = _
      "UPDATE seguimientoEmpresas SET idEmpresa = @idEmpresa, " & _
      "porcentajeAvance = @porcentajeAvance, descripcionAvance = @descripcionAvance, comentarios = @comentarios, " & _
      "estado = @estado, idTrabajo = @idTrabajo" & _
      " WHERE idSeguimiento = @idseguimiento AND idEmpresaAuditora=@idempresaAuditora AND annoFiscal=@annoFiscal "
      Dim params(10) As CmdParameter
      params(0) = New CmdParameter("@idEmpresa", seguimiento.TblSeguimiento(0).idEmpresa)
      params(1) = New CmdParameter("@fechaseguimiento", seguimiento.TblSeguimiento(0).fechaseguimiento)
      params(2) = New CmdParameter("@porcentajeAvance", seguimiento.TblSeguimiento(0).porcentajeAvance)
      params(3) = New CmdParameter("@descripcionAvance", seguimiento.TblSeguimiento(0).descripcionAvance)
      params(4) = New CmdParameter("@comentarios", seguimiento.TblSeguimiento(0).comentarios)
      params(5) = New CmdParameter("@idSupervisor", seguimiento.TblSeguimiento(0).idSupervisor)
      params(6) = New CmdParameter("@idSeguimiento", seguimiento.TblSeguimiento(0).idSeguimiento)
      params(7) = New CmdParameter("@estado", seguimiento.TblSeguimiento(0).estado)
      params(8) = New CmdParameter("@idTrabajo", seguimiento.TblSeguimiento(0).idTrabajoAuditoria)
      params(9) = New CmdParameter("@annoFiscal", annoFiscal)
      params(10) = New CmdParameter("@idempresaAuditora", idEmpresaAuditora)

      ' As in the internal update, the number of rows changed is not checked. The row's own id is
      ' returned even when nothing matched.
      db.ExecuteCommand(Query, CommandType.Text, params)

      Return seguimiento.TblSeguimiento(0).idSeguimiento
    End Function
  End Class
End Namespace
