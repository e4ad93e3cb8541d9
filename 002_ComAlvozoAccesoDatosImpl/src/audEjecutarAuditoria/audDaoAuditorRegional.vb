' Reads and writes the assignment of users to study regionals in AuditoresRegionalesporestudio,
' and users' study permissions in UsuarioEstudio, using parameterized SQL text. Each method
' fetches the database service from LocalizadorAccesoDatos, builds one statement and runs it, so
' the class keeps no fields and no state between calls. Queries return a DataSet, and writes
' return an Integer taken from ExecuteNonQuery or ExecuteScalar. The two regional queries list
' candidate users with a seleccionado flag, the add and delete methods change single assignments,
' and BOrrarAuditoresDuplicados and InsertarAuditoresFaltantes work on the table as a whole.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.DsAuditorRegional

Namespace audEjecutarAuditoria
Public Class audDaoAuditorRegional
    ''' <summary>
    ''' Removes at most one duplicate per group on each call. Rows are grouped by user,
    ''' EstudioRegional row, stage and study, and for every group with more than one row only its
    ''' highest idAuditorRegional is deleted. Example: user 7 holds row 40 three times with ids 10,
    ''' 11 and 12; the first call deletes 12, a second call deletes 11, and a third deletes nothing.
    ''' </summary>
    Public Function BOrrarAuditoresDuplicados() As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String


        sql = "     delete  FROM AuditoresRegionalesporestudio    " & _
        "where idAuditorRegional in ( " & _
        "   select max(idAuditorRegional)" & _
  " from AuditoresRegionalesporestudio  " & _
  "    INNER JOIN EstudioRegional ON AuditoresRegionalesporestudio.idEstudioRegional=EstudioRegional.idEstudioRegional  " & _
  "    group by idUsuario,AuditoresRegionalesporestudio.idEstudioRegional,idEtapa,idEstudio " & _
  "   having count(1) > 1 " & _
  "   )  "
   

        Return db.ExecuteNonQuery(sql, CommandType.Text)
    End Function
    


    '******************************
    'Para auditorRegional agregado desde 06
    '******************************
    Public Function ConsultarAuditoresRegionalesdelEstudioporRegional(ByVal idRegional As Integer, ByVal idEmpresa As Integer, ByVal idEstudio As Integer, Optional ByVal idUsuario As String = "") As DataSet
        ' Lists the users holding profile 17 in usuarioEstudio for the company. seleccionado holds
        ' the user's id when the user is already assigned in the regional and 0 when not.
        ' idRegional is compared with idEstudioRegional, so it must be an EstudioRegional key. The
        ' nested subquery maps that key to its regional, and the assignment join then accepts any
        ' EstudioRegional row of the same study in that regional.
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        ' usuarioEstudio is left-joined, but the WHERE conditions on its idPerfil and idEmpresa
        ' drop users without a matching row. The final LEFT JOIN to EstudioRegional filters
        ' nothing, so unassigned users stay in the list.
        sql = "   SELECT  DISTINCT usuario.idUsuario,nombreUsuario+' '+apellidoUsuario as Auditor, " & _
              "  texto as perfil  , usuarioEstudio.idPerfil,  " & _
              " ISNULL(AuditoresRegionalesporestudio.idUsuario,0) as seleccionado  " & _
              " FROM usuario  " & _
              " LEFT JOIN usuarioEstudio ON             " & _
              " usuario.idUsuario = usuarioEstudio.idUsuario  " & _
              " LEFT JOIN perfil ON             " & _
              " usuarioEstudio.idPerfil = perfil.idPerfil   " & _
              " LEFT JOIN descripcionModificada ON             " & _
              " perfil.idDescripcionPerfil = descripcionModificada.idDescripcion  " & _
              " LEFT JOIN AuditoresRegionalesporestudio ON             " & _
              " AuditoresRegionalesporestudio.idUsuario = Usuario.idUsuario " & _
              " AND AuditoresRegionalesporestudio.idEstudioRegional in	" & _
               "(      SELECT idEstudioRegional       " & _
                " FROM EstudioRegional        " & _
                " WHERE idEstudio = @idEstudio 	   " & _
                " AND  idRegional IN		  " & _
                 "(	SELECT DISTINCT idRegional                 " & _
                  "  FROM EstudioRegional 			    " & _
                   " WHERE idEstudioRegional = @idRegional  )  " & _
             "	)  " & _
         "  LEFT JOIN EstudioRegional On EstudioRegional.idestudioregional=AuditoresRegionalesporestudio.idEstudioRegional " & _
         "        AND EstudioRegional.idRegional = (						" & _
            "			SELECT idregional 						" & _
             "			FROM EstudioRegional						" & _
              "			WHERE idEstudioRegional = @idRegional 						" & _
               "			)  " & _
  "  WHERE usuarioEstudio.idPerfil IN (17)  " & _
  "  AND usuarioEstudio.idEmpresa = @idEmpresa  " & _
  "  AND usuarioEstudio.idUsuario = ISNULL(@idUsuario,usuarioEstudio.idUsuario)   " & _
  "   ORDER BY usuarioEstudio.idPerfil "

        Dim ds As New DataSet
        'Esto se debe de hacer para cada uno de los parámetros
        Dim args(3) As CmdParameter
        args(0) = New CmdParameter("@idEmpresa", idEmpresa)
        ' An empty idUsuario is sent as DBNull, so ISNULL in the WHERE clause falls back to the
        ' column itself and matches every user. Any other text limits the list to that one user.
        If idUsuario = "" Then
            args(1) = New CmdParameter("@idUsuario", DBNull.Value)
        Else
            args(1) = New CmdParameter("@idUsuario", idUsuario)
        End If
        args(2) = New CmdParameter("@idRegional", idRegional)
        args(3) = New CmdParameter("@idEstudio", idEstudio)
        db.ExecuteQuery(ds, sql, CommandType.Text, args)
        Return ds
    End Function
    ''' <summary>
    ''' Returns all columns of the assignment, EstudioRegional, ZonaGeografica and Usuario rows for
    ''' one study and stage, with the regional matched to ZonaGeografica through idZona. DISTINCT
    ''' compares every joined column.
    ''' </summary>
    Public Function ReporteAuditoresRegionalesdelEstudio(ByVal idEstudio As Integer, ByVal idEtapa As String) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String

        sql = " SELECT DISTINCT *" & _
         " FROM AuditoresRegionalesporestudio" & _
         " INNER JOIN EstudioRegional ON AuditoresRegionalesporestudio.idEstudioRegional=EstudioRegional.idEstudioRegional" & _
         " INNER JOIN ZonaGeografica ON EstudioRegional.idRegional= ZonaGeografica.idZona" & _
         " INNER JOIN Usuario ON AuditoresRegionalesporestudio.idUsuario=Usuario.idUsuario" & _
         " WHERE idEstudio = @idEstudio" & _
         " AND idEtapa=@idEtapa"
        Dim ds As New DataSet
        Dim args(1) As CmdParameter
        args(0) = New CmdParameter("@idEstudio", idEstudio)
        args(1) = New CmdParameter("@idEtapa", idEtapa)
        db.ExecuteQuery(ds, sql, CommandType.Text, args)
        Return ds
    End Function

    ''' <summary>
    ''' Returns the distinct users assigned to any regional of the study, optionally narrowed to one
    ''' user. The filter text and its parameter are added under the same test, so args has one entry
    ''' when idUsuario is empty and two when it is given, matching the placeholders.
    ''' </summary>
    Public Function ListaAuditoresRegionalesdelEstudioConsolidado(ByVal idEstudio As Integer, Optional ByVal idUsuario As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String

        sql = " 	SELECT DISTINCT idUsuario 	FROM AuditoresRegionalesporestudio AR 	INNER JOIN estudioRegional ER on AR.idEstudioRegional=ER.idEstudioRegional 	WHERE idEstudio= @idEstudio "
        If idUsuario <> "" Then
            sql = sql + " AND idUsuario= @idUsuario"

        End If


        Dim ds As New DataSet
        Dim args(0) As CmdParameter
        args(0) = New CmdParameter("@idEstudio", idEstudio)
        If idUsuario <> "" Then
            ' ReDim Preserve grows the array from one slot to two and keeps @idEstudio in slot 0.
            ReDim Preserve args(1)
            args(1) = New CmdParameter("@idUsuario", idUsuario)
        End If
        db.ExecuteQuery(ds, sql, CommandType.Text, args)
        Return ds
    End Function

    ''' <summary>
    ''' Returns one row per assignment, without DISTINCT: a user assigned to three rows of the study
    ''' appears three times. The study condition sits in the INNER JOIN's ON clause, where it
    ''' filters just as a WHERE clause would.
    ''' </summary>
    Public Function ConsultarAuditoresRegionalesdelEstudio(ByVal idEstudio As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim sql As String

        sql = " SELECT AuditoresRegionalesporestudio.idUsuario,estudioRegional.idEstudio " & _
       " FROM AuditoresRegionalesporestudio " & _
       " INNER JOIN estudioRegional on estudioRegional.idEstudioRegional=AuditoresRegionalesporestudio.idEstudioRegional" & _
       " AND estudioRegional.idEstudio=@idEstudio"

        Dim ds As New DataSet
        Dim args(0) As CmdParameter
        args(0) = New CmdParameter("@idEstudio", idEstudio)
        db.ExecuteQuery(ds, sql, CommandType.Text, args)
        Return ds
    End Function

    ''' <summary>
    ''' Looks up UsuarioEstudio rows for a user, and also for a study when idEstudio is not empty.
    ''' An empty idUsuario becomes DBNull, and ISNULL then matches every row whose idUsuario is not
    ''' null.
    ''' </summary>
    Public Function ConsultarExistenciadaAuditorRegionalEnUsuarioEstudio(Optional ByVal idUsuario As String = "", Optional ByVal idEstudio As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String

        'Esto se debe de hacer para cada uno de los parámetros
        sql = " SELECT idUsuarioEstudio,idUsuario,idEmpresa,idPerfil,idEstudio " & _
        " FROM UsuarioEstudio " & _
        " WHERE    idUsuario = isnull(@idUsuario,idUsuario)"
        ' When idEstudio is empty, this condition is left out of the text, so the DBNull sent for
        ' it below has no effect on the result.
        If idEstudio <> "" Then
            sql = sql + " AND idEstudio = isnull(@idEstudio,idEstudio) "
        End If
        Dim ds As New DataSet
        Dim args(1) As CmdParameter


        If idUsuario = "" Then
            args(0) = New CmdParameter("@idUsuario", DBNull.Value)
        Else
            args(0) = New CmdParameter("@idUsuario", idUsuario)
        End If

        If idEstudio = "" Then
            args(1) = New CmdParameter("@idEstudio", DBNull.Value)
        Else
            args(1) = New CmdParameter("@idEstudio", idEstudio)
        End If
        db.ExecuteQuery(ds, sql, CommandType.Text, args)
        Return ds
    End Function


    '''Para la generación de auditores por Estudio/Regional

    Public Function ConsultarAuditoresSeleccionadosporRegional(ByVal idRegional As Integer, ByVal idEmpresa As Integer, ByVal idEstudio As Integer, Optional ByVal idUsuario As String = "") As DataSet
        ' Runs the same statement as ConsultarAuditoresRegionalesdelEstudioporRegional, except
        ' that EstudioRegional is INNER-joined. That join drops users with no assignment in the
        ' regional's rows, so only users already selected come back, and their seleccionado is
        ' their own id, never 0.
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String

        sql = "   SELECT  DISTINCT usuario.idUsuario,nombreUsuario+' '+apellidoUsuario as Auditor, " & _
              "  texto as perfil  , usuarioEstudio.idPerfil,  " & _
              " ISNULL(AuditoresRegionalesporestudio.idUsuario,0) as seleccionado  " & _
              " FROM usuario  " & _
              " LEFT JOIN usuarioEstudio ON             " & _
              " usuario.idUsuario = usuarioEstudio.idUsuario  " & _
              " LEFT JOIN perfil ON             " & _
              " usuarioEstudio.idPerfil = perfil.idPerfil   " & _
              " LEFT JOIN descripcionModificada ON             " & _
              " perfil.idDescripcionPerfil = descripcionModificada.idDescripcion  " & _
              " LEFT JOIN AuditoresRegionalesporestudio ON             " & _
              " AuditoresRegionalesporestudio.idUsuario = Usuario.idUsuario " & _
              " AND AuditoresRegionalesporestudio.idEstudioRegional in	" & _
               "(      SELECT idEstudioRegional       " & _
                " FROM EstudioRegional        " & _
                " WHERE idEstudio = @idEstudio 	   " & _
                " AND  idRegional IN		  " & _
                 "(	SELECT DISTINCT idRegional                 " & _
                  "  FROM EstudioRegional 			    " & _
                   " WHERE idEstudioRegional = @idRegional  )  " & _
             "	)  " & _
         "  INNER JOIN EstudioRegional On EstudioRegional.idestudioregional=AuditoresRegionalesporestudio.idEstudioRegional " & _
         "        AND EstudioRegional.idRegional = (						" & _
            "			SELECT idregional 						" & _
             "			FROM EstudioRegional						" & _
              "			WHERE idEstudioRegional = @idRegional 						" & _
               "			)  " & _
  "  WHERE usuarioEstudio.idPerfil IN (17)  " & _
  "  AND usuarioEstudio.idEmpresa = @idEmpresa  " & _
  "  AND usuarioEstudio.idUsuario = ISNULL(@idUsuario,usuarioEstudio.idUsuario)   " & _
  "   ORDER BY usuarioEstudio.idPerfil "

        Dim ds As New DataSet
        'Esto se debe de hacer para cada uno de los parámetros
        Dim args(3) As CmdParameter
        args(0) = New CmdParameter("@idEmpresa", idEmpresa)
        If idUsuario = "" Then
            args(1) = New CmdParameter("@idUsuario", DBNull.Value)
        Else
            args(1) = New CmdParameter("@idUsuario", idUsuario)
        End If
        args(2) = New CmdParameter("@idRegional", idRegional)
        args(3) = New CmdParameter("@idEstudio", idEstudio)
        db.ExecuteQuery(ds, sql, CommandType.Text, args)
        Return ds
    End Function

    ''' <summary>
    ''' Inserts one assignment from the row's idEstudioRegional and idUsuario. SELECT
    ''' SCOPE_IDENTITY() runs in the same batch, so ExecuteScalar yields the identity produced by
    ''' this insert. That Object is converted to Integer on return.
    ''' </summary>
    Public Function AgregaAuditorSeleccionado(ByVal fila As TblAuditorRegionalRow) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String


        sql = "INSERT INTO AuditoresRegionalesporEstudio (idEstudioRegional,idUsuario) " & _
             "VALUES ( @idEstudioRegional, @idAuditor ) SELECT SCOPE_IDENTITY(); "
        Dim args(1) As CmdParameter
        args(0) = New CmdParameter("@idEstudioRegional", fila.idEstudioRegional)
        args(1) = New CmdParameter("@idAuditor", fila.idUsuario)
        Dim cls As Object
        cls = db.ExecuteScalar(sql, CommandType.Text, args)
        Return cls
    End Function
    ''' <summary>
    ''' Removes the user from every EstudioRegional row of the study in the same regional as
    ''' fila.idEstudioRegional, not only from that one row. For example, a user assigned to the rows
    ''' of both stages of one regional loses both.
    ''' </summary>
    Public Function EliminarAuditorSeleccionado(ByVal fila As TblAuditorRegionalRow, ByVal idEstudio As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String


        sql = "DELETE FROM AuditoresRegionalesporEstudio " & _
       " WHERE  idUsuario= @idAuditor " & _
             " AND AuditoresRegionalesporestudio.idEstudioRegional in	" & _
               "(      SELECT idEstudioRegional       " & _
                " FROM EstudioRegional        " & _
                " WHERE idEstudio = @idEstudio 	   " & _
                " AND  idRegional IN		  " & _
                 "(	SELECT DISTINCT idRegional                 " & _
                  "  FROM EstudioRegional 			    " & _
                   " WHERE idEstudioRegional = @idEstudioRegional  )  " & _
             "	) "

        Dim args(2) As CmdParameter


        args(0) = New CmdParameter("@idEstudioRegional", fila.idEstudioRegional)
        args(1) = New CmdParameter("@idAuditor", fila.idUsuario)
        args(2) = New CmdParameter("@idEstudio", idEstudio)
        Dim cls As Object
        cls = db.ExecuteScalar(sql, CommandType.Text, args)
        Return cls
    End Function

    ''' <summary>
    ''' Sets the study on every usuarioEstudio row of the user. The WHERE clause has no company,
    ''' profile or previous-study condition, so a user with several rows has all of them changed.
    ''' </summary>
    Public Function ActualizapermisosUsuarioEstudio(ByVal idEstudio As Integer, ByVal idUsuario As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String


        sql = "UPDATE usuarioEstudio " & _
              " SET idEstudio= @idEstudio WHERE idUsuario= @idUsuario "

        Dim args(1) As CmdParameter


        args(0) = New CmdParameter("@idEstudio", idEstudio)
        args(1) = New CmdParameter("@idUsuario", idUsuario)
        Dim cls As Object
        cls = db.ExecuteScalar(sql, CommandType.Text, args)
        Return cls
    End Function

    ''' <summary>
    ''' Adds a permission row and, as AgregaAuditorSeleccionado does, returns the identity of the
    ''' insert through SCOPE_IDENTITY in the same batch.
    ''' </summary>
    Public Function AgregaPermisosEnUsuarioEstudio(ByVal idUsuario As Integer, ByVal idEmpresa As Integer, ByVal idPerfil As Integer, ByVal idEstudio As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String


        sql = "INSERT INTO UsuarioEstudio (idUsuario,idEmpresa,idPerfil,idEstudio) " & _
             "VALUES (@idUsuario,@idEmpresa,@idPerfil,@idEstudio) SELECT SCOPE_IDENTITY(); "
        Dim args(3) As CmdParameter
        args(0) = New CmdParameter("@idUsuario", idUsuario)
        args(1) = New CmdParameter("@idEmpresa", idEmpresa)
        args(2) = New CmdParameter("@idPerfil", idPerfil)
        args(3) = New CmdParameter("@idEstudio", idEstudio)
        Dim cls As Object
        cls = db.ExecuteScalar(sql, CommandType.Text, args)
        Return cls
    End Function

    ''' <summary>
    ''' Unlike EliminapermisosUsuarioEstudio, this keeps the usuarioEstudio row and only sets its
    ''' idEstudio to NULL. It changes only rows where both the user and the current study match.
    ''' </summary>
    Public Function QuitarpermisosUsuarioEstudio(ByVal idEstudio As Integer, ByVal idUsuario As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String


        sql = "UPDATE usuarioEstudio " & _
              " SET idEstudio= @NuevoidEstudio WHERE idUsuario= @idUsuario " & _
              " AND idEstudio= @idEstudio"

        Dim args(2) As CmdParameter


        args(0) = New CmdParameter("@idEstudio", idEstudio)
        args(1) = New CmdParameter("@idUsuario", idUsuario)
        ' @NuevoidEstudio is always DBNull, so the SET clause writes a database NULL.
        args(2) = New CmdParameter("@NuevoidEstudio", DBNull.Value)

        Dim cls As Object
        cls = db.ExecuteScalar(sql, CommandType.Text, args)
        Return cls
    End Function

    Public Function EliminapermisosUsuarioEstudio(ByVal idEstudio As Integer, ByVal idUsuario As Integer) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String


        sql = "DELETE FROM usuarioEstudio  " & _
              " WHERE idUsuario= @idUsuario " & _
              " AND idEstudio= @idEstudio"

        Dim args(1) As CmdParameter


        args(0) = New CmdParameter("@idEstudio", idEstudio)
        args(1) = New CmdParameter("@idUsuario", idUsuario)

        Dim cls As Object
        cls = db.ExecuteScalar(sql, CommandType.Text, args)
        Return cls
    End Function

    ''' <summary>
    ''' Fills a regional's row that has no auditors with the users of the other stage of the same
    ''' regional and study. The first SELECT pairs users of each '040406' row with the '040407' row
    ''' of that regional; the second does the reverse. A target row with even one assignment is
    ''' skipped, and UNION drops duplicate pairs. Example: row 100 ('040406') has users 8 and 9 and
    ''' row 101 ('040407') has none, so (101, 8) and (101, 9) are inserted.
    ''' </summary>
    Public Function InsertarAuditoresFaltantes(ByVal idEstudio As Integer) As Integer
          Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
          Dim sql As String
          sql = "  INSERT INTO AuditoresRegionalesporestudio (idEstudioRegional,idUsuario) " & _
          " SELECT RegionalesRepetidasE7.idEstudioRegional,AE.idUsuario " & _
          " FROM AuditoresRegionalesporestudio AE " & _
          " INNER JOIN  EstudioRegional ER ON ER.idEstudioRegional=AE.idEstudioRegional         AND idEtapa='040406' AND ER.idEstudio=@idEstudio " & _
          " INNER JOIN  (  " & _
          "	SELECT *  " & _
          "	FROM EstudioRegional    " & _
          "	WHERE idEstudio = @idEstudio   " & _
          "	AND idEtapa= '040407'  " & _
          "	AND idRegional IN (  " & _
          "		SELECT DISTINCT idRegional  " & _
          "		FROM AuditoresRegionalesporestudio AE  " & _
          "		INNER JOIN  EstudioRegional ER ON ER.idEstudioRegional=AE.idEstudioRegional  " & _
          "		WHERE idEtapa='040406' and idEstudio=@idEstudio   " & _
          "	)  " & _
          " ) AS RegionalesRepetidasE7 ON RegionalesRepetidasE7.idRegional=ER.idRegional " & _
          " AND RegionalesRepetidasE7.idEstudioRegional NOT IN (     SELECT idEstudioRegional 	FROM AuditoresRegionalesporestudio     )  " & _
          " UNION " & _
          " SELECT RegionalesRepetidasE6.idEstudioRegional ,AE.idUsuario  " & _
          " FROM AuditoresRegionalesporestudio AE " & _
          " INNER JOIN  EstudioRegional ER ON ER.idEstudioRegional=AE.idEstudioRegional         AND idEtapa='040407' AND ER.idEstudio=@idEstudio " & _
          " INNER JOIN  (  " & _
          "	SELECT *  " & _
          "	FROM EstudioRegional     " & _
          "	WHERE idEstudio = @idEstudio   " & _
          "	AND idEtapa= '040406'  " & _
          "	AND idRegional IN (  " & _
          "		SELECT DISTINCT idRegional  " & _
          "		FROM AuditoresRegionalesporestudio AE  " & _
          "		INNER JOIN  EstudioRegional ER ON ER.idEstudioRegional=AE.idEstudioRegional  " & _
          "		WHERE idEtapa='040407' and idEstudio=@idEstudio  " & _
          "	)  " & _
          " ) AS RegionalesRepetidasE6 ON RegionalesRepetidasE6.idRegional=ER.idRegional " & _
         " AND RegionalesRepetidasE6.idEstudioRegional NOT IN (     SELECT  AuditoresRegionalesporestudio.idEstudioRegional  	FROM AuditoresRegionalesporestudio       INNER JOIN EstudioRegional ON EstudioRegional.idEstudioRegional=  AuditoresRegionalesporestudio.idEstudioRegional    WHERE EstudioRegional.idEstudio= @idEstudio   )  "
        ' Only @idEstudio is bound; the stage codes are written into the SQL text.
        Dim args(0) As CmdParameter
        args(0) = New CmdParameter("@idEstudio", idEstudio)
        Dim cls As Object
        cls = db.ExecuteScalar(sql, CommandType.Text, args)
        Return cls
    End Function
End Class
End Namespace
