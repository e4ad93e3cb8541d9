' Reads and maintains the catalog of non-compliance reasons for each study and stage in
' MotivosIncumplimientooNoConformidad, and the reasons chosen per selected site and control in
' MotivosIncumplimientoSeleccionadosE6. Every method gets the database service from
' LocalizadorAccesoDatos, builds parameterized SQL text, and returns either a filled DataSet or
' the value of ExecuteScalar. A catalog row's identity, returned by the add method through
' SCOPE_IDENTITY, is the key that selections, the usage check and the report join on. Selection
' rows carry their own id, idMotivoIoNCSeleccion, which the selection query exposes and the
' single-row delete consumes.
Imports Com.Alvozo.LogicaNegocio.DsMotivosIncumplimientoPruebas
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria
Public Class audDaoMotivosIncumplimiento

    ''' <summary>
    ''' Tells whether a reason is still referenced. Each side of the UNION yields the given id only
    ''' when a matching row exists, and UNION removes duplicates, so the DataSet holds one row
    ''' (column motivo) when either table uses the reason and no rows when neither does.
    ''' </summary>
    Public Function ConsultarMotivosdeIncumplimientoSeleccionadosporIdMotivo(ByVal idMotivo As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim dsDatos As DataSet
        Dim sqlComando As String
        Dim parameters As CmdParameter()
        sqlComando = "  SELECT DISTINCT idMotivoIoNC AS motivo " & _
                " FROM MotivosIncumplimientoSeleccionadosE6 " & _
                " WHERE idMotivoIoNC = @idMotivo " & _
                " UNION " & _
                " SELECT DISTINCT idMotivo AS motivo " & _
                " FROM NoConformidadPruebaSustantiva " & _
                " WHERE idMotivo = @idMotivo "

        dsDatos = New DataSet
        parameters = New CmdParameter(0) {}
        parameters(0) = New CmdParameter("@idMotivo ", idMotivo)
        db.ExecuteQuery(dsDatos, sqlComando, CommandType.Text, parameters)
        Return dsDatos
    End Function
    ''' <summary>
    ''' Lists every reason of the study and stage with, where it was selected, the site, control and
    ''' answer. Because every join hangs off the catalog as a LEFT join, a reason that was never
    ''' selected still appears once, with NULL site, control and answer columns.
    ''' </summary>
    Public Function ReporteMotivosdeIncumplimientoporSitio(ByVal idEtapa As String, ByVal idEstudio As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim dsDatos As DataSet
        Dim sqlComando As String
        Dim parameters As CmdParameter()

        ' nombresitio joins site id, area and the optional office and zone; isnull('-'+name,'')
        ' drops the dash when that name is NULL, so site 12 in area Caja with no office and zone
        ' Norte gives 12-Caja-Norte. Rows with no site give a NULL name.
        sqlComando = "   SELECT S.idSitio, (cast(S.idSitio as varchar(50)) +'-'+ AreaOrganizacional.nombreArea+isnull('-'+Oficina.nombreOficina,'')+isnull('-'+ZonaGeografica.nombreZona,'')) as nombresitio, " & _
                     " MI.idMotivoIoNC,MI.Motivo, " & _
                     " TC.idControl, C.descripcionControl, " & _
                     " r.idrespuesta,d.Texto as descripcionrespuesta " & _
                     " FROM MotivosIncumplimientooNoConformidad MI  " & _
                     "  LEFT OUTER JOIN MotivosIncumplimientoSeleccionadosE6 MIS on MI.idMotivoIoNC=MIS.idMotivoIoNC " & _
                     "  LEFT JOIN SitioCheckList SC ON  SC.idSitioSeleccionado=MIS.idSitioSeleccionado " & _
                     " LEFT JOIN Sitio S ON S.idSitio=SC.idSitio " & _
                        " 	  AND S.idEstudio=@idEstudio      " & _
                     "    AND S.idEtapa=@idEtapa " & _
                     " LEFT JOIN AreaOrganizacional ON S.idArea = AreaOrganizacional.idArea  " & _
                     " LEFT JOIN EstudioArea ON S.idEstudioArea = EstudioArea.idEstudioArea  " & _
                     " LEFT JOIN ZonaGeografica ON S.idZona = ZonaGeografica.idZona  " & _
                     " LEFT JOIN Oficina ON S.idOficina = Oficina.idOficina " & _
                     " LEFT OUTER JOIN RespuestasCkeckListPruebasCumplimiento RCHK ON RCHK.idTecnicaAuditoriaControl=MIS.idTecnicaAuditoriaControl " & _
                           " 			AND RCHK.idSitioSeleccionado=SC.idSitioSeleccionado " & _
                     " LEFT JOIN respuestaEmpresa RE ON RCHK.idRespuestaEmpresa=RE.idRespuestaEmpresa " & _
                     " LEFT JOIN respuesta R ON R.idRespuesta=RE.idRespuesta " & _
                        " LEFT JOIN descripcionModificada d ON d.Codigo=R.codigo " & _
                     " LEFT JOIN TecnicaAuditoriaControl TC ON TC.idTecnicaAuditoriaControl=RCHK.idTecnicaAuditoriaControl " & _
                     " LEFT JOIN Control C ON TC.idControl=C.idControl " & _
                     " WHERE MI.idEstudio=@idEstudio  " & _
                     "  AND MI.idEtapa=@idEtapa  " & _
                     " ORDER BY nombreSitio,idMotivoIoNC,idControl    "

        dsDatos = New DataSet
        ' idEtapa is bound as a string and idEstudio as an integer; each is used twice, in the
        ' Sitio join and in the final WHERE.
        parameters = New CmdParameter(1) {}
        parameters(0) = New CmdParameter("@idEtapa ", idEtapa)
        parameters(1) = New CmdParameter("@idEstudio ", idEstudio)
        db.ExecuteQuery(dsDatos, sqlComando, CommandType.Text, parameters)
        Return dsDatos

    End Function

    ''' <summary>
    ''' Returns catalog reasons for a study and stage; the optional idMotivo narrows the result to
    ''' one reason.
    ''' </summary>
    Public Function ConsultarMotivosdeIncumplimientoporEtapayEstudio(ByVal idEtapa As String, ByVal idEstudio As Integer, Optional ByVal idMotivo As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim dsDatos As DataSet
        Dim sqlComando As String
        Dim parameters As CmdParameter()
        ' When @idMotivoIoNC is NULL, isnull compares the column with itself, so every row of the
        ' study and stage matches.
        sqlComando = " SELECT idMotivoIoNC,Motivo " & _
                 " FROM MotivosIncumplimientooNoConformidad " & _
                 " WHERE idEstudio=@idEstudio " & _
                 " AND idEtapa=@idEtapa " & _
                 " AND idMotivoIoNC = isnull(@idMotivoIoNC,idMotivoIoNC) "

        dsDatos = New DataSet
        parameters = New CmdParameter(2) {}
        parameters(0) = New CmdParameter("@idEtapa ", idEtapa)
        parameters(1) = New CmdParameter("@idEstudio ", idEstudio)
        ' The default empty string is sent as DBNull to switch the id filter off; any other text
        ' is sent as is, so "7" returns only reason 7.
        If idMotivo = "" Then
            parameters(2) = New CmdParameter("@idMotivoIoNC ", DBNull.Value)
        Else
            parameters(2) = New CmdParameter("@idMotivoIoNC ", idMotivo)
        End If


        db.ExecuteQuery(dsDatos, sqlComando, CommandType.Text, parameters)
        Return dsDatos
    End Function
    ''' <summary>
    ''' Inserts a reason and returns its new identity. The batch runs the INSERT and then SELECT
    ''' SCOPE_IDENTITY(), and ExecuteScalar yields that value, which is converted to Integer on
    ''' assignment.
    ''' </summary>
    Public Function AgregarMotivosdeincumplimientoporEstudioyEtapa(ByVal idEstudio As Integer, ByVal idEtapa As String, ByVal Motivo As String) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlComando As String
        Dim idAgregado As Integer
        Dim parameters As CmdParameter()
        sqlComando = "INSERT INTO MotivosIncumplimientooNoConformidad" & _
                         " ( Motivo,idEstudio,idEtapa)" & _
                         " VALUES ( @Motivo,@idEstudio,@idEtapa)" & _
                         " SELECT SCOPE_IDENTITY(); "


        parameters = New CmdParameter(2) {}
        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
        parameters(1) = New CmdParameter("@idEtapa", idEtapa)
        parameters(2) = New CmdParameter("@Motivo", Motivo)

        idAgregado = db.ExecuteScalar(sqlComando, CommandType.Text, parameters)
        Return idAgregado
    End Function
    ''' <summary>
    ''' Changes only the Motivo text of the row with the given id; study and stage stay as they
    ''' were.
    ''' </summary>
    Public Function ActualizarMotivosdeincumplimientoporEstudioyEtapa(ByVal idMotivo As Integer, ByVal Motivo As String) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlComando As String
        Dim ActualizarIdentificador As Integer
        Dim parameters As CmdParameter()
        sqlComando = " UPDATE MotivosIncumplimientooNoConformidad " & _
                " SET Motivo=@Motivo " & _
                " WHERE idMotivoIoNC=@idMotivoIoNC "
        parameters = New CmdParameter(1) {}
        parameters(0) = New CmdParameter("@idMotivoIoNC", idMotivo)
        parameters(1) = New CmdParameter("@Motivo", Motivo)

        ActualizarIdentificador = db.ExecuteScalar(sqlComando, CommandType.Text, parameters)
        Return ActualizarIdentificador
    End Function

    ''' <summary>
    ''' Deletes a catalog reason by id. This statement leaves selection rows in
    ''' MotivosIncumplimientoSeleccionadosE6 untouched, so
    ''' ConsultarMotivosdeIncumplimientoSeleccionadosporIdMotivo can be called first to see whether
    ''' the reason is still in use.
    ''' </summary>
    Public Function QuitarMotivosdeincumplimientoporId(ByVal idMotivo As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlComando As String
        Dim QuitarIdentificador As Integer
        Dim parameters As CmdParameter()
        sqlComando = "DELETE FROM MotivosIncumplimientooNoConformidad " & _
                " WHERE idMotivoIoNC=@idMotivoIoNC "
        parameters = New CmdParameter(0) {}
        parameters(0) = New CmdParameter("@idMotivoIoNC", idMotivo)
        QuitarIdentificador = db.ExecuteScalar(sqlComando, CommandType.Text, parameters)
        Return QuitarIdentificador
    End Function

    'MotivosIncumplimientoSeleccionados
    Public Function ConsultarMotivosdeIncumplimientoporEtapayEstudioSeleccionados(ByVal idEtapa As String, _
                                                                                  ByVal idEstudio As Integer, _
                                                                                  ByVal idSitioSeleccionado As String, _
                                                                                  ByVal idTecnicaAuditoriaControl As Integer) As DataSet
        ' Returns every reason of the study and stage with a motivoSeleccionado column, which
        ' holds the selection row id when the reason is chosen for the given site and control, and
        ' 0 otherwise.
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim dsDatos As DataSet
        Dim sqlComando As String
        Dim parameters As CmdParameter()
        ' The site and control conditions are part of the ON clause, so unselected reasons still
        ' come back with 0. Moving them to WHERE would drop those rows and return only the
        ' selected reasons.
        sqlComando = " SELECT  MI.idMotivoIoNC,Motivo  " & _
                    ", ISNULL(MIS.idMotivoIoNCSeleccion,0) as motivoSeleccionado " & _
                 " FROM MotivosIncumplimientooNoConformidad MI " & _
                 " LEFT OUTER JOIN MotivosIncumplimientoSeleccionadosE6 MIS on MI.idMotivoIoNC=MIS.idMotivoIoNC " & _
                 " AND idSitioSeleccionado=@idSitioSeleccionado " & _
                 " AND idTecnicaAuditoriaControl=@idTecnicaAuditoriaControl " & _
                 " WHERE idEstudio=@idEstudio " & _
                 " AND idEtapa=@idEtapa "


        dsDatos = New DataSet
        parameters = New CmdParameter(3) {}
        parameters(0) = New CmdParameter("@idEtapa ", idEtapa)
        parameters(1) = New CmdParameter("@idEstudio ", idEstudio)
        parameters(2) = New CmdParameter("@idSitioSeleccionado ", idSitioSeleccionado)
        parameters(3) = New CmdParameter("@idTecnicaAuditoriaControl ", idTecnicaAuditoriaControl)


        db.ExecuteQuery(dsDatos, sqlComando, CommandType.Text, parameters)
        Return dsDatos
    End Function
    ''' <summary>
    ''' Saves one chosen reason from a typed row, using its reason, site and control ids. It returns
    ''' the new selection id from SCOPE_IDENTITY, the same value the selection query later reports
    ''' as motivoSeleccionado.
    ''' </summary>
    Public Function AgregarMotivosdeincumplimientoSeleccionados(ByVal fila As TblMotivosIncumplimientoRow) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlComando As String
        Dim idAgregado As Integer
        Dim parameters As CmdParameter()
        sqlComando = "INSERT INTO MotivosIncumplimientoSeleccionadosE6" & _
                         " (idMotivoIoNC,idSitioSeleccionado,idTecnicaAuditoriaControl)" & _
                         " VALUES ( @idMotivoIoNC,@idSitioSeleccionado,@idTecnicaAuditoriaControl)" & _
                          " SELECT SCOPE_IDENTITY(); "

        parameters = New CmdParameter(2) {}
        parameters(0) = New CmdParameter("@idMotivoIoNC", fila.idMotivoIoNC)
        parameters(1) = New CmdParameter("@idSitioSeleccionado", fila.idSitioSeleccionado)
        parameters(2) = New CmdParameter("@idTecnicaAuditoriaControl", fila.idTecnicaAuditoriaControl)
        idAgregado = db.ExecuteScalar(sqlComando, CommandType.Text, parameters)
        Return idAgregado
    End Function

    ''' <summary>
    ''' Removes a single selection by its own id, idMotivoIoNCSeleccion. The other columns of fila
    ''' do not take part in the delete.
    ''' </summary>
    Public Function QitarMotivosdeincumplimientoSeleccionados(ByVal fila As TblMotivosIncumplimientoRow) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlComando As String
        Dim Identificador As Integer
        Dim parameters As CmdParameter()

        sqlComando = "DELETE FROM MotivosIncumplimientoSeleccionadosE6 " & _
                  " WHERE idMotivoIoNCSeleccion= @idMotivoIoNCSeleccion "
        parameters = New CmdParameter(0) {}

        parameters(0) = New CmdParameter("@idMotivoIoNCSeleccion", fila.idMotivoIoNCSeleccion)
        Identificador = db.ExecuteScalar(sqlComando, CommandType.Text, parameters)


        Return Identificador
    End Function

    ''' <summary>
    ''' Removes every selected reason for one site and control pair, whatever the reason, whereas
    ''' the method above removes a single selection. A pair with no selections simply deletes
    ''' nothing.
    ''' </summary>
    Public Function QuitarMotivosdeincumplimientopoIdTecnicaAuditoriaControlySitio(ByVal idSitioSeleccionado As Integer, ByVal idTecnicaAuditoriaControl As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sqlComando As String
        Dim QuitarIdentificador As Integer
        Dim parameters As CmdParameter()
        sqlComando = "DELETE FROM MotivosIncumplimientoSeleccionadosE6 " & _
                    " WHERE idSitioSeleccionado= @idSitioSeleccionado" & _
                    " AND idTecnicaAuditoriaControl=@idTecnicaAuditoriaControl " & _
                    " "
        parameters = New CmdParameter(1) {}
        parameters(0) = New CmdParameter("@idSitioSeleccionado", idSitioSeleccionado)
        parameters(1) = New CmdParameter("@idTecnicaAuditoriaControl", idTecnicaAuditoriaControl)

        QuitarIdentificador = db.ExecuteScalar(sqlComando, CommandType.Text, parameters)
        Return QuitarIdentificador
    End Function

End Class
End Namespace
