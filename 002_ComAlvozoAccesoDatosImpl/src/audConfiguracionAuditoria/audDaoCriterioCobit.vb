' Reads and writes audit criteria, their questions, the links between criteria and a study, the
' per-study questionnaire answers and the conclusions. Every query is SQL text run on an IDataBase
' taken from the service locator. A typical flow saves criteria and questions with the Guardar
' methods, then links criteria to a study with AgregarCaracteristicaEstudio and adds questions to
' that link with AgregarCriterioEstudio. Answers are then stored with ActualizaCuestionario, and
' results and conclusions are read back with ResultadoEvaluacion, ConclusionResultado and
' InformeAuditoria. No state is kept between calls, because the tables tie records together
' through idCriterio, idCriterioEstudio, idPregunta and idCuestionarioCriterio. Optional filters
' are sent as SQL NULL and matched with IsNull(@param, column), so an empty string widens a query
' instead of narrowing it.
Imports System.Data.SqlClient
Imports Com.Alvozo.AccesoDatos.LocalizadorAccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos

Namespace audConfiguracionAuditoria
''' <summary>
''' The class has no fields, and each method resolves its own IDataBase and builds its own parameter
''' array. No call depends on an earlier call made on the same instance. Results come back either as
''' typed datasets from LogicaNegocio or as plain DataSets whose first table holds the rows.
''' </summary>
Public Class audDaoCriterioCobit
    Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit

    ''' <summary>
    ''' The company filter is always applied. An empty idCriterio turns into NULL, so the call
    ''' returns every criterion of that company instead of a single one.
    ''' </summary>
    Public Function ConsultarCriterioCobitPorId(ByVal idEmpresa As Integer, ByVal idCriterio As String) As Com.Alvozo.LogicaNegocio.DsCriterioCobit Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.ConsultarCriterioCobitPorId
        Dim coCriterio As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' With @idCriterioCobit set to NULL, the second condition becomes idCriterio = idCriterio.
        ' That is true for each row whose idCriterio is not NULL, so the filter drops out. With
        ' '7' it keeps only criterion 7.
        Dim sSql As String = "SELECT * FROM CriterioCobit WHERE idEmpresa = @idEmpresa AND idCriterio = IsNull(@idCriterioCobit, idCriterio) "

        Dim DsCriterioCobit As New Com.Alvozo.LogicaNegocio.DsCriterioCobit
        Dim dt As New DataSet
        Dim prms(1) As CmdParameter
        prms(0) = New CmdParameter("@idEmpresa", idEmpresa)
        ' IIf yields an Object, so DBNull.Value and the string can share one parameter. In VB a
        ' Nothing string also equals "", so Nothing is sent as NULL too.
        prms(1) = New CmdParameter("@idCriterioCobit", IIf(idCriterio = "", DBNull.Value, idCriterio))
        coCriterio.ExecuteQuery(dt, sSql, CommandType.Text, prms)
        ' The untyped first table is merged into the typed TblCriterioCobit, with columns matched
        ' by name. Callers therefore get typed row access.
        DsCriterioCobit.TblCriterioCobit.Merge(dt.Tables(0))

        Return DsCriterioCobit
    End Function


    ''' <summary>
    ''' Both filters are optional here. A company id of 0 or an empty criterion id removes that
    ''' condition, so (0, "") returns every criterion of every company.
    ''' </summary>
    Public Function ConsultarCriterioCobitPoridEmpresa(ByVal idEmpresa As Integer, ByVal idCriterio As String) As Com.Alvozo.LogicaNegocio.DsCriterioCobit Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.ConsultarCriterioCobitPoridEmpresa
        Dim coCriterio As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sSql As String = "SELECT * FROM CriterioCobit WHERE idEmpresa = IsNull(@idEmpresa, idEmpresa) AND idCriterio = IsNull(@idCriterio, idCriterio)"

        Dim DsCriterioCobit As New Com.Alvozo.LogicaNegocio.DsCriterioCobit
        Dim dt As New DataSet
        Dim prms(1) As CmdParameter
        ' Zero stands for no company filter. For example, idEmpresa 0 sends NULL and the WHERE
        ' clause reduces to idEmpresa = idEmpresa, while idEmpresa 3 keeps only company 3.
        If idEmpresa = 0 Then
            prms(0) = New CmdParameter("@idEmpresa", DBNull.Value)
        Else
            prms(0) = New CmdParameter("@idEmpresa", idEmpresa)
        End If
        
        ' The criterion filter follows the same empty-string-to-NULL rule as the other queries.
        prms(1) = New CmdParameter("@idCriterio", IIf(idCriterio = "", DBNull.Value, idCriterio))
        coCriterio.ExecuteQuery(dt, sSql, CommandType.Text, prms)
        DsCriterioCobit.TblCriterioCobit.Merge(dt.Tables(0))

        Return DsCriterioCobit
    End Function

    ''' <summary>
    ''' Chooses between insert and update by looking only at the first row of TblCriterioCobit. Any
    ''' other rows in the table are ignored. Both paths return the key of the saved criterion.
    ''' </summary>
    Public Function GuardarCriterioCobit(ByVal CriterioCobit As Com.Alvozo.LogicaNegocio.DsCriterioCobit) As Integer Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.GuardarCriterioCobit
        ' An empty table makes the index (0) throw before any SQL runs, so callers must supply at
        ' least one row. A NULL key means the row was never saved.
        If Not CriterioCobit.TblCriterioCobit(0).IsidCriterioNull Then
            ' A positive key means the record exists. For example, idCriterio 7 goes to
            ' ActualizarCriterioCobit, while 0 or a negative value goes to InsertarCriterioCobit.
            If CriterioCobit.TblCriterioCobit(0).idCriterio > 0 Then
                Return ActualizarCriterioCobit(CriterioCobit)
            Else
                Return InsertarCriterioCobit(CriterioCobit)
            End If
        Else
            Return InsertarCriterioCobit(CriterioCobit)

        End If
    End Function

    ''' <summary>
    ''' Inserts the first row as a new criterion. The generated key is written back into that row
    ''' and also returned.
    ''' </summary>
    Private Function InsertarCriterioCobit(ByVal CriterioCobit As Com.Alvozo.LogicaNegocio.DsCriterioCobit) As Integer
        Dim coCriterio As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' SELECT SCOPE_IDENTITY() runs in the same batch, so the scalar read back is the identity
        ' created by this INSERT. The column idCriterio is not listed because the database
        ' generates it.
        Dim sSql As String = "INSERT INTO CriterioCobit (idEmpresa, nombreCriterio, descripcionCriterio,idUsuario ) VALUES(@idEmpresa, @nombreCriterio, @descripcionCriterio,@idUsuario); SELECT SCOPE_IDENTITY(); "

        Dim param(3) As CmdParameter

        ' Parameters are built from the typed row. Reading a column that is NULL in the row makes
        ' the typed accessor throw, so description, name, company and user must all be set before
        ' saving.
        param(0) = New CmdParameter("@descripcionCriterio", CriterioCobit.TblCriterioCobit(0).descripcionCriterio)
        param(1) = New CmdParameter("@nombreCriterio", CriterioCobit.TblCriterioCobit(0).nombreCriterio)
        param(2) = New CmdParameter("@idEmpresa", CriterioCobit.TblCriterioCobit(0).idEmpresa)
        param(3) = New CmdParameter("@idUsuario", CriterioCobit.TblCriterioCobit(0).idUsuario)

        ' SCOPE_IDENTITY returns a numeric value, which is converted implicitly to Integer on
        ' assignment.
        Dim idCriterio As Integer = coCriterio.ExecuteScalar(sSql, CommandType.Text, param)
        ' The key is stored back in the caller's dataset row. Calling GuardarCriterioCobit again
        ' with the same dataset therefore takes the update path instead of inserting a duplicate.
        CriterioCobit.TblCriterioCobit(0).idCriterio = idCriterio
        Return idCriterio
    End Function


    ''' <summary>
    ''' Updates name, description and user of the criterion identified by row 0's idCriterio.
    ''' idEmpresa is not in the SET list, so a criterion keeps its company once it is saved.
    ''' </summary>
    Private Function ActualizarCriterioCobit(ByVal CriterioCobit As Com.Alvozo.LogicaNegocio.DsCriterioCobit) As Integer
        Dim coCriterio As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sSql As String = "UPDATE CriterioCobit SET descripcionCriterio = @descripcionCriterio, nombreCriterio = @nombreCriterio, idUsuario=@idUsuario WHERE idCriterio = @idCriterio"

        Dim prms(3) As CmdParameter
        prms(0) = New CmdParameter("@idCriterio", CriterioCobit.TblCriterioCobit(0).idCriterio)
        prms(1) = New CmdParameter("@descripcionCriterio", CriterioCobit.TblCriterioCobit(0).descripcionCriterio)
        prms(2) = New CmdParameter("@nombreCriterio", CriterioCobit.TblCriterioCobit(0).nombreCriterio)
        prms(3) = New CmdParameter("@idUsuario", CriterioCobit.TblCriterioCobit(0).idUsuario)
        coCriterio.ExecuteCommand(sSql, CommandType.Text, prms)
        ' Returns the key that was already in the row, so both save paths give callers the same
        ' kind of result.
        Return CriterioCobit.TblCriterioCobit(0).idCriterio
    End Function


    ''' <summary>
    ''' Removes a criterion together with everything that hangs off its study links, in a single
    ''' batch of four DELETE statements that all share one parameter.
    ''' </summary>
    Public Sub EliminarCriterioCobit(ByVal id As Integer) Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.EliminarCriterioCobit
        Dim coConsulta As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' The order goes from child to parent. Questionnaire rows and conclusions are found
        ' through CriteriosPorEstudio, so they must go before the CriteriosPorEstudio rows are
        ' deleted, or the joins would no longer find them. The criterion row is removed last.
        Dim sSql As String = "DELETE CuestionarioCriterioCobit FROM CuestionarioCriterioCobit " & _
        "INNER JOIN CriteriosPorEstudio ON CuestionarioCriterioCobit.idCriterioEstudio = CriteriosPorEstudio.idCriterioEstudio " & _
        "WHERE CriteriosPorEstudio.idCriterio = @idCriterio; " & _
        "DELETE ConclusionesCriteriosCobit FROM ConclusionesCriteriosCobit " & _
        "INNER JOIN CriteriosPorEstudio ON ConclusionesCriteriosCobit.idCriterioEstudio = CriteriosPorEstudio.idCriterioEstudio " & _
        "WHERE CriteriosPorEstudio.idCriterio = @idCriterio; " & _
        "DELETE FROM CriteriosPorEstudio WHERE idCriterio = @idCriterio; " & _
        "DELETE FROM CriterioCobit WHERE idCriterio = @idCriterio"
        Dim prms(0) As CmdParameter

        prms(0) = New CmdParameter("@idCriterio", id)
        ' The whole batch goes in one round trip. A criterion with no study links simply deletes
        ' zero rows in the first three statements.
        coConsulta.ExecuteNonQuery(sSql, CommandType.Text, prms)
    End Sub

    '[inicio] Modifến Cobit Agregó Respuesta 

    Public Function ConsultarPreguntaCobit(ByVal idPregunta As String, ByVal idCriterio As String, ByVal idEmpresa As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.ConsultarPreguntaCobit
        ' Returns the questions of a company joined to their criterion's name. Criterion and
        ' question filters are optional, and the company filter is always applied against
        ' CriterioCobit.idEmpresa.
        Dim coPregunta As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' The INNER JOIN means a question whose idCriterio has no matching criterion row is not
        ' returned. idRespuesta is the answer stored on the question itself, not a questionnaire
        ' answer.
        Dim sSql As String = "SELECT CriterioCobit.idCriterio, " & _
        "PreguntaCobit.idPregunta, " & _
        "PreguntaCobit.descripcionPregunta, " & _
        "CriterioCobit.idEmpresa, " & _
        "CriterioCobit.nombreCriterio, " & _
        "PreguntaCobit.idRespuesta " & _
        "FROM PreguntaCobit " & _
        "INNER JOIN CriterioCobit ON PreguntaCobit.idCriterio = CriterioCobit.idCriterio " & _
        "WHERE CriterioCobit.idCriterio = IsNull(@idCriterio, CriterioCobit.idCriterio) " & _
        "AND PreguntaCobit.idPregunta = IsNull(@idPregunta, PreguntaCobit.idPregunta) " & _
        "AND CriterioCobit.idEmpresa = @idEmpresa "
        Dim dt As New DataSet
        Dim prms(2) As CmdParameter
        ' An empty criterion or question id becomes NULL. For example, ("", "4", 2) returns every
        ' question of company 2 that belongs to criterion 4.
        prms(0) = New CmdParameter("@idCriterio", IIf(idCriterio = "", DBNull.Value, idCriterio))
        prms(1) = New CmdParameter("@idPregunta", IIf(idPregunta = "", DBNull.Value, idPregunta))
        prms(2) = New CmdParameter("@idEmpresa", idEmpresa)
        coPregunta.ExecuteQuery(dt, sSql, CommandType.Text, prms)

        Return dt
    End Function

    ''' <summary>
    ''' Returns questions with the answer linked to each one, its value, its code and a text looked
    ''' up by code. The rows are merged into the typed tblPreguntaCobit.
    ''' </summary>
    Public Function ConsultarRespuestaCobit(ByVal IdPregunta As String) As Com.Alvozo.LogicaNegocio.DsPreguntaCobit Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.ConsultarRespuestaCobit
        Dim coRespuesta As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' Both joins are INNER. A question appears only if its idRespuesta matches a Respuesta row
        ' and that code has a DescripcionModificada row whose idEmpresa is 1. The
        ' DescripcionModificada filter is a fixed literal, not the question's company.
        Dim sSql As String = "SELECT PreguntaCobit.idPregunta, " & _
            "PreguntaCobit.idCriterio, " & _
            "PreguntaCobit.idEmpresa, " & _
            "PreguntaCobit.descripcionPregunta, " & _
            "Respuesta.idRespuesta, " & _
            "Respuesta.valorRespuesta, " & _
            "Respuesta.codigo, " & _
            "DescripcionModificada.Texto " & _
            "FROM PreguntaCobit INNER JOIN Respuesta ON PreguntaCobit.idRespuesta = Respuesta.idRespuesta " & _
            "INNER JOIN DescripcionModificada ON DescripcionModificada.codigo = Respuesta.codigo AND DescripcionModificada.idEmpresa = 1 WHERE PreguntaCobit.idPregunta = IsNull(@idPregunta, PreguntaCobit.idPregunta) "

        Dim dt As New DsPreguntaCobit
        Dim dtt As New DataSet
        Dim prms(0) As CmdParameter

        ' An empty id returns every question that meets the join conditions, not an empty result.
        If IdPregunta = "" Then
            prms(0) = New CmdParameter("@idPregunta", DBNull.Value)
        Else
            prms(0) = New CmdParameter("@idPregunta", IdPregunta)
        End If

        coRespuesta.ExecuteQuery(dtt, sSql, CommandType.Text, prms)
        ' Only the first table of the untyped result is merged. Columns are matched by name
        ' against tblPreguntaCobit.
        dt.tblPreguntaCobit.Merge(dtt.Tables(0))

        Return dt
    End Function

    ''' <summary>
    ''' Returns one answer, or all answers when the id is empty, with its numeric value and its
    ''' text. No company filter is applied to DescripcionModificada, so a code with texts for
    ''' several companies yields one row per text.
    ''' </summary>
    Public Function ConsultarPesoRespuestaCobit(ByVal IdRespuesta As String) As DataSet Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.ConsultarPesoRespuestaCobit
        Dim coRespuesta As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sSql As String = "SELECT Respuesta.idRespuesta, " & _
            "Respuesta.valorRespuesta, " & _
            "Respuesta.codigo, " & _
            "DescripcionModificada.Texto " & _
            "FROM Respuesta INNER JOIN DescripcionModificada ON DescripcionModificada.codigo = Respuesta.codigo WHERE Respuesta.idRespuesta = IsNull(@idRespuesta, Respuesta.idRespuesta) "

        Dim dt As New DataSet
        Dim prms(0) As CmdParameter

        ' Empty id becomes NULL, so the IsNull condition matches every Respuesta row.
        If IdRespuesta = "" Then
            prms(0) = New CmdParameter("@idRespuesta", DBNull.Value)
        Else
            prms(0) = New CmdParameter("@idRespuesta", IdRespuesta)
        End If

        coRespuesta.ExecuteQuery(dt, sSql, CommandType.Text, prms)

        Return dt
    End Function

    ''' <summary>
    ''' Lists the questions of a company with their linked answer value and code. The company id
    ''' arrives as a string, and an empty string means all companies.
    ''' </summary>
    Public Function ConsultarRespuestaPoridEmpresa(ByVal idEmpresa As String) As Com.Alvozo.LogicaNegocio.DsPreguntaCobit Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.ConsultarRespuestaPoridEmpresa
        Dim coPregunta As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' Unlike ConsultarRespuestaCobit, there is no DescripcionModificada join here. Texto is
        ' not returned, and questions are not dropped for lacking a text.
        Dim sSql As String = "SELECT PreguntaCobit.idPregunta, " & _
        "PreguntaCobit.idCriterio, " & _
        "PreguntaCobit.idEmpresa, " & _
        "PreguntaCobit.descripcionPregunta, " & _
        "Respuesta.idRespuesta, " & _
         "Respuesta.valorRespuesta, " & _
        "Respuesta.codigo " & _
        "FROM PreguntaCobit " & _
        "INNER JOIN Respuesta ON PreguntaCobit.idRespuesta = Respuesta.idRespuesta WHERE PreguntaCobit.idEmpresa = IsNull(@idEmpresa, PreguntaCobit.idEmpresa) "

        Dim dt As New DsPreguntaCobit
        Dim dt2 As New DataSet
        Dim prms(0) As CmdParameter
        If idEmpresa = "" Then
            prms(0) = New CmdParameter("@idEmpresa", DBNull.Value)
        Else
            prms(0) = New CmdParameter("@idEmpresa", idEmpresa)
        End If
        coPregunta.ExecuteQuery(dt2, sSql, CommandType.Text, prms)
        dt.tblPreguntaCobit.Merge(dt2.Tables(0))

        Return dt
    End Function

    ''' <summary>
    ''' Works the same way as GuardarCriterioCobit, keyed on row 0's idPregunta. A NULL key or a key
    ''' of 0 or less inserts, and a positive key updates. An empty table throws on the index.
    ''' </summary>
    Public Function GuardarPreguntaCobit(ByVal Pregunta As Com.Alvozo.LogicaNegocio.DsPreguntaCobit) As Integer Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.GuardarPreguntaCobit
        If Not Pregunta.tblPreguntaCobit(0).IsidPreguntaNull Then
            If Pregunta.tblPreguntaCobit(0).idPregunta > 0 Then
                Return ActualizarPregunta(Pregunta)
            Else
                Return InsertarPregunta(Pregunta)
            End If
        Else
            Return InsertarPregunta(Pregunta)
        End If
    End Function

    ''' <summary>
    ''' Inserts row 0 as a new question under its criterion and company. The stored idRespuesta
    ''' becomes the question's linked answer.
    ''' </summary>
    Private Function InsertarPregunta(ByVal Pregunta As Com.Alvozo.LogicaNegocio.DsPreguntaCobit) As Integer
        Dim coPregunta As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        ' Returning SCOPE_IDENTITY in the same batch gives back the idPregunta generated by this
        ' INSERT.
        Dim sSql As String = "INSERT INTO PreguntaCobit(idCriterio, idEmpresa, descripcionPregunta, idRespuesta) VALUES(@idCriterio, @idEmpresa, @descripcionPregunta, @idRespuesta); SELECT SCOPE_IDENTITY(); "

        Dim prms(3) As CmdParameter
        prms(0) = New CmdParameter("@idCriterio", Pregunta.tblPreguntaCobit(0).idCriterio)
        prms(1) = New CmdParameter("@idEmpresa", Pregunta.tblPreguntaCobit(0).idEmpresa)
        prms(2) = New CmdParameter("@descripcionPregunta", Pregunta.tblPreguntaCobit(0).descripcionPregunta)
        prms(3) = New CmdParameter("@idRespuesta", Pregunta.tblPreguntaCobit(0).idRespuesta)

        ' The numeric identity is converted implicitly to Integer.
        Dim idPregunta As Integer = coPregunta.ExecuteScalar(sSql, CommandType.Text, prms)
        ' The key is written back so a later save of the same dataset updates instead of inserting
        ' again.
        Pregunta.tblPreguntaCobit(0).idPregunta = idPregunta
        Return idPregunta

    End Function

    ''' <summary>
    ''' Changes the criterion, text and linked answer of an existing question. idEmpresa is not
    ''' updated, so a question keeps the company it was created with.
    ''' </summary>
    Private Function ActualizarPregunta(ByVal Pregunta As Com.Alvozo.LogicaNegocio.DsPreguntaCobit) As Integer
        Dim coPregunta As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)

        Dim sSql As String = "UPDATE PreguntaCobit SET idCriterio = @idCriterio, descripcionPregunta = @descripcionPregunta, idRespuesta = @idRespuesta WHERE idPregunta = @idPregunta "

        Dim prms(3) As CmdParameter
        prms(0) = New CmdParameter("@idPregunta", Pregunta.tblPreguntaCobit(0).idPregunta)
        prms(1) = New CmdParameter("@IdCriterio", Pregunta.tblPreguntaCobit(0).idCriterio)
        prms(2) = New CmdParameter("@descripcionPregunta", Pregunta.tblPreguntaCobit(0).descripcionPregunta)
        prms(3) = New CmdParameter("@idRespuesta", Pregunta.tblPreguntaCobit(0).idRespuesta)
        coPregunta.ExecuteCommand(sSql, CommandType.Text, prms)
        ' Returns the existing key, matching the contract of InsertarPregunta.
        Return Pregunta.tblPreguntaCobit(0).idPregunta
    End Function

    ''' <summary>
    ''' Deletes a question after first removing every questionnaire row that uses it, in any study.
    ''' The question row is deleted last so no questionnaire row is left pointing at a missing
    ''' question.
    ''' </summary>
    Public Sub EliminarPreguntaCobit(ByVal idPregunta As Integer) Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.EliminarPreguntaCobit
        Dim coPregunta As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sSql As String = "DELETE FROM CuestionarioCriterioCobit WHERE idPregunta = @idPregunta ; DELETE FROM PreguntaCobit WHERE idPregunta = @idPregunta"
        Dim prms(0) As CmdParameter
        prms(0) = New CmdParameter("@idPregunta", idPregunta)
        coPregunta.ExecuteCommand(sSql, CommandType.Text, prms)

    End Sub

    '[fin]

    Public Function ConsultarCaracteristicaPorSeleccionar(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.ConsultarCaracteristicaPorSeleccionar
        ' Returns the company's criteria that are not yet linked to the given study. These are the
        ' candidates offered for AgregarCaracteristicaEstudio.
        Dim coConsulta As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' The NOT IN subquery is scoped to the study. For example, if study 9 already holds
        ' criteria 1 and 3, company criteria 1, 2, 3 and 4 return only 2 and 4. Under standard SQL
        ' NOT IN rules, a NULL idCriterio in that study's links would make the list come back
        ' empty.
        Dim sSql As String = "SELECT * FROM CriterioCobit " & _
        "WHERE idEmpresa = @idEmpresa AND idCriterio NOT IN (SELECT idCriterio FROM CriteriosPorEstudio WHERE idEstudio = @idEstudio)"

        Dim prms(1) As CmdParameter

        prms(0) = New CmdParameter("@idEmpresa", idEmpresa)
        prms(1) = New CmdParameter("@idEstudio", idEstudio)
        Dim dt As New DataSet
        coConsulta.ExecuteQuery(dt, sSql, CommandType.Text, prms)

        Return dt
    End Function

    ''' <summary>
    ''' Returns the criteria already linked to a study, one row per CriteriosPorEstudio link. An
    ''' optional idCriterioEstudio narrows the result to a single link. AgregarCaracteristicaEstudio
    ''' calls this without that argument to read all links.
    ''' </summary>
    Public Function ConsultarCaracteristicaSeleccionada(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, Optional ByVal idCriterioEstudio As String = "") As DataSet Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.ConsultarCaracteristicaSeleccionada
        Dim coConsulta As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' nombreCaracteristica builds a display label. T-SQL Str right-aligns the number in ten
        ' characters and LTrim removes the padding, so idCriterio 12 with name Seguridad gives '12
        ' - Seguridad'.
        Dim sSql As String = "SELECT *, " & _
        "LTrim(Str(CriterioCobit.idCriterio)) + ' - ' + nombreCriterio AS nombreCaracteristica FROM CriterioCobit " & _
        "INNER JOIN CriteriosPorEstudio ON CriterioCobit.idCriterio = CriteriosPorEstudio.idCriterio " & _
        "WHERE CriterioCobit.idEmpresa = @idEmpresa AND CriteriosPorEstudio.idEstudio = @idEstudio AND CriteriosPorEstudio.idCriterioEstudio = IsNull(@idCriterioEstudio, CriteriosPorEstudio.idCriterioEstudio)"

        Dim prms(2) As CmdParameter

        prms(0) = New CmdParameter("@idEmpresa", idEmpresa)
        prms(1) = New CmdParameter("@idEstudio", idEstudio)
        ' The empty default becomes NULL, so the IsNull condition keeps every link of the study.
        prms(2) = New CmdParameter("@idCriterioEstudio", IIf(idCriterioEstudio = "", DBNull.Value, idCriterioEstudio))
        Dim dt As New DataSet
        coConsulta.ExecuteQuery(dt, sSql, CommandType.Text, prms)
        Return dt
    End Function

    ''' <summary>
    ''' Returns the study's criterion links that have no questionnaire row yet. These are criteria
    ''' added to the study with no question assigned to them.
    ''' </summary>
    Public Function ConsultarCaracteristicaSinPregunta(ByVal idEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.ConsultarCaracteristicaSinPregunta
        Dim coConsulta As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' The subquery collects the idCriterioEstudio values already used in the study's
        ' questionnaire. The outer query keeps the study's links not in that set.
        Dim sSql As String = "SELECT * FROM CriteriosPorEstudio " & _
        "WHERE idCriterioEstudio NOT IN (SELECT idCriterioEstudio FROM CuestionarioCriterioCobit WHERE idEstudio = @idEstudio) " & _
        "AND idEstudio = @idEstudio"

        Dim prms(0) As CmdParameter

        prms(0) = New CmdParameter("@idEstudio", idEstudio)
        Dim dt As New DataSet
        coConsulta.ExecuteQuery(dt, sSql, CommandType.Text, prms)

        Return dt
    End Function

    ''' <summary>
    ''' Returns the questions that can still be added to a study's questionnaire. These are
    ''' questions of criteria linked to the study that are not yet assigned under that same link. An
    ''' optional idCriterio narrows the result to one criterion.
    ''' </summary>
    Public Function CriterioElegible(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, Optional ByVal idCriterio As String = "") As DataSet Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.CriterioElegible
        Dim coCriterio As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' Joining question to criterion on both idCriterio and idEmpresa keeps only questions
        ' whose company matches their criterion's company. The correlated NOT IN checks each link
        ' separately, so a question used under one link is still eligible under another link of
        ' the same criterion.
        Dim sSql As String = "SELECT * FROM PreguntaCobit " & _
        "INNER JOIN CriterioCobit ON CriterioCobit.idCriterio = PreguntaCobit.idCriterio AND CriterioCobit.idEmpresa = PreguntaCobit.idEmpresa " & _
        "INNER JOIN CriteriosPorEstudio ON CriteriosPorEstudio.idCriterio = CriterioCobit.idCriterio " & _
        "WHERE CriterioCobit.idEmpresa = @idEmpresa " & _
        "AND CriteriosPorEstudio.idEstudio = @idEstudio " & _
        "AND PreguntaCobit.idCriterio = IsNull(@idCriterio, PreguntaCobit.idCriterio) " & _
        "AND PreguntaCobit.idPregunta NOT IN (SELECT idPregunta FROM CuestionarioCriterioCobit WHERE idCriterioEstudio = CriteriosPorEstudio.idCriterioEstudio AND idEstudio = @idEstudio) "

        Dim dt As New DataSet
        Dim prms(2) As CmdParameter
        prms(0) = New CmdParameter("@idEmpresa", idEmpresa)
        prms(1) = New CmdParameter("@idEstudio", idEstudio)
        ' An empty idCriterio becomes NULL, so the IsNull condition keeps questions from every
        ' criterion linked to the study.
        prms(2) = New CmdParameter("@idCriterio", IIf(idCriterio = "", DBNull.Value, idCriterio))
        coCriterio.ExecuteQuery(dt, sSql, CommandType.Text, prms)

        Return dt
    End Function

    ''' <summary>
    ''' Returns the questions already assigned to a study's questionnaire, including the
    ''' CuestionarioCriterioCobit columns such as idCuestionarioCriterio. An empty idCriterioEstudio
    ''' returns the assignments of every link in the study.
    ''' </summary>
    Public Function CriterioElegido(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idCriterioEstudio As String) As DataSet Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.CriterioElegido
        Dim coCriterio As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' The questionnaire row must match both the question and the link, and both the link and
        ' the questionnaire row must belong to @idEstudio. A row whose study disagrees with its
        ' link's study is therefore not returned.
        Dim sSql As String = "SELECT * FROM PreguntaCobit " & _
        "INNER JOIN CriterioCobit ON CriterioCobit.idCriterio = PreguntaCobit.idCriterio AND CriterioCobit.idEmpresa = PreguntaCobit.idEmpresa " & _
        "INNER JOIN CriteriosPorEstudio ON CriteriosPorEstudio.idCriterio = CriterioCobit.idCriterio " & _
        "INNER JOIN CuestionarioCriterioCobit ON CuestionarioCriterioCobit.idPregunta = PreguntaCobit.idPregunta AND CuestionarioCriterioCobit.idCriterioEstudio = CriteriosPorEstudio.idCriterioEstudio " & _
        "WHERE CriterioCobit.idEmpresa = @idEmpresa " & _
        "AND CriteriosPorEstudio.idEstudio = @idEstudio AND " & _
        "CuestionarioCriterioCobit.idEstudio = @idEstudio " & _
        "AND CuestionarioCriterioCobit.idCriterioEstudio = IsNull(@idCriterioEstudio, CuestionarioCriterioCobit.idCriterioEstudio)"

        Dim dt As New DataSet
        Dim prms(2) As CmdParameter
        prms(0) = New CmdParameter("@idEmpresa", idEmpresa)
        prms(1) = New CmdParameter("@idEstudio", idEstudio)
        prms(2) = New CmdParameter("@idCriterioEstudio", IIf(idCriterioEstudio = "", DBNull.Value, idCriterioEstudio))
        coCriterio.ExecuteQuery(dt, sSql, CommandType.Text, prms)

        Return dt
    End Function

    ''' <summary>
    ''' Links a criterion to a study unless it is already linked, which keeps at most one link per
    ''' criterion and study when all links come through here. idEmpresa is used only in the lookup.
    ''' </summary>
    Public Function AgregarCaracteristicaEstudio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idCriterio As Integer) As Integer Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.AgregarCaracteristicaEstudio
        ' Reads every existing link of the study through ConsultarCaracteristicaSeleccionada. The
        ' duplicate check is then done in memory instead of in SQL.
        Dim dst As DataSet = ConsultarCaracteristicaSeleccionada(idEmpresa, idEstudio)
        Dim lngExiste As Boolean = False
        If dst.Tables(0).Rows.Count > 0 Then
            For Each clave As DataRow In dst.Tables(0).Rows
                ' The cell is an Object, so the comparison with an Integer is late-bound. The loop
                ' stops at the first match.
                If clave("idCriterio") = idCriterio Then
                    lngExiste = True
                    Exit For
                End If
            Next
        End If
        If lngExiste Then
            ' When the criterion is already linked, the method returns the idCriterio that was
            ' passed in. When it is new, it returns the identity of the new CriteriosPorEstudio
            ' row. The two paths therefore return different kinds of key.
            Return idCriterio
        Else
            Dim coCriterios As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' SCOPE_IDENTITY returns the idCriterioEstudio created by this INSERT. It is returned
            ' through ExecuteScalar.
            Dim sSql As String = "INSERT INTO CriteriosPorEstudio (idEstudio, idCriterio) VALUES (@idEstudio, @idCriterio); SELECT SCOPE_IDENTITY()"
            Dim prms(1) As CmdParameter
            prms(0) = New CmdParameter("@idEstudio", idEstudio)
            prms(1) = New CmdParameter("@idCriterio", idCriterio)
            Return coCriterios.ExecuteScalar(sSql, CommandType.Text, prms)
        End If
    End Function

    ''' <summary>
    ''' Removes one criterion link from a study together with its questionnaire rows and its
    ''' conclusion. idEmpresa and idEstudio are not used by the SQL.
    ''' </summary>
    Public Function QuitarCaracteristicaEstudio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idCriterioEstudio As Integer) As Integer Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.QuitarCaracteristicaEstudio
        Dim coCriterios As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' Child rows are deleted before the CriteriosPorEstudio row they reference, so nothing is
        ' left pointing at a deleted link.
        Dim sSql As String = "DELETE FROM CuestionarioCriterioCobit WHERE idCriterioEstudio = @idCriterioEstudio; DELETE FROM ConclusionesCriteriosCobit WHERE idCriterioEstudio = @idCriterioEstudio; DELETE FROM CriteriosPorEstudio WHERE idCriterioEstudio = @idCriterioEstudio "
        Dim prms(0) As CmdParameter
        prms(0) = New CmdParameter("@idCriterioEstudio", idCriterioEstudio)
        Return coCriterios.ExecuteScalar(sSql, CommandType.Text, prms)
    End Function

    '[inicio] Modificó En cobit agrego idResultado

    Public Function AgregarCriterioEstudio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idCriterioEstudio As Integer, ByVal idPregunta As Integer) As Integer Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.AgregarCriterioEstudio
        ' The Integer idCriterioEstudio is converted implicitly to String when passed. It is never
        ' empty, so CriterioElegido always filters to this single link.
        Dim dst As DataSet = CriterioElegido(idEmpresa, idEstudio, idCriterioEstudio)
        Dim idResultado As Integer = 0
        If dst.Tables(0).Rows.Count > 0 Then
            For Each clave As DataRow In dst.Tables(0).Rows
                If clave("idPregunta") = idPregunta Then
                    ' Takes the key of the existing questionnaire row for this question, so no
                    ' second row is inserted.
                    idResultado = clave("idCuestionarioCriterio")
                    Exit For
                End If
            Next
        End If
        ' Zero stands for not found. A stored idCuestionarioCriterio of 0 would be treated as
        ' missing and would cause an insert.
        If idResultado > 0 Then
            Return idResultado
        Else
            Dim coCriterios As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            ' Inserts the questionnaire row with no answer or comment. Those are filled in later
            ' by ActualizaCuestionario.
            Dim sSql As String = "INSERT INTO CuestionarioCriterioCobit (idEstudio, idCriterioEstudio, idPregunta) VALUES (@idEstudio, @idCriterioEstudio, @idPregunta); SELECT SCOPE_IDENTITY()"
            Dim prms(2) As CmdParameter
            prms(0) = New CmdParameter("@idEstudio", idEstudio)
            prms(1) = New CmdParameter("@idCriterioEstudio", idCriterioEstudio)
            prms(2) = New CmdParameter("@idPregunta", idPregunta)
            Return coCriterios.ExecuteScalar(sSql, CommandType.Text, prms)
        End If
    End Function


    '[fin]

    Public Function QuitarCriterioEstudio(ByVal idCuestionarioCriterio As Integer) As Integer Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.QuitarCriterioEstudio
        ' Removes a single question from a questionnaire by its own key. The answer and comment
        ' stored on that row go with it.
        Dim coCriterios As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sSql As String = "DELETE FROM CuestionarioCriterioCobit WHERE idCuestionarioCriterio = @idCuestionarioCriterio"

        Dim prms(0) As CmdParameter
        prms(0) = New CmdParameter("@idCuestionarioCriterio", idCuestionarioCriterio)
        Return coCriterios.ExecuteScalar(sSql, CommandType.Text, prms)
    End Function

    ''' <summary>
    ''' Returns the study's questionnaire as a blank checklist with one row per assigned question.
    ''' The columns match those of ListaChequeoDiligenciado, so both can feed the same layout.
    ''' </summary>
    Public Function ListaChequeoVacio(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.ListaChequeoVacio
        Dim coCriterios As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' S, CS, SAV, NS and Comentario are empty string literals. They hold the places that
        ' ListaChequeoDiligenciado fills with an 'X' or the stored comment.
        Dim sSql As String = "SELECT CriterioCobit.idCriterio, " & _
         "CriterioCobit.nombreCriterio, " & _
         "PreguntaCobit.idPregunta, " & _
         "PreguntaCobit.descripcionPregunta, " & _
         "'' AS S, " & _
         "'' AS CS, " & _
         "'' AS SAV, " & _
         "'' AS NS, " & _
         "'' AS Comentario " & _
        "FROM CriterioCobit " & _
        "INNER JOIN CriteriosPorEstudio ON CriteriosPorEstudio.idCriterio = CriterioCobit.idCriterio " & _
        "INNER JOIN CuestionarioCriterioCobit ON CuestionarioCriterioCobit.idCriterioEstudio = CriteriosPorEstudio.idCriterioEstudio " & _
        "INNER JOIN PreguntaCobit ON PreguntaCobit.idCriterio = CriterioCobit.idCriterio " & _
        "AND PreguntaCobit.idPregunta = CuestionarioCriterioCobit.idPregunta " & _
        "WHERE CriterioCobit.idEmpresa = @idEmpresa AND CriteriosPorEstudio.idEstudio = @idEstudio AND CuestionarioCriterioCobit.idEstudio = @idEstudio AND PreguntaCobit.idEmpresa = @idEmpresa"

        Dim dst As New DataSet
        Dim prms(1) As CmdParameter
        prms(0) = New CmdParameter("@idEmpresa", idEmpresa)
        prms(1) = New CmdParameter("@idEstudio", idEstudio)
        coCriterios.ExecuteQuery(dst, sSql, CommandType.Text, prms)

        Return dst
    End Function

    'Modifký en cobit agrego texto inicial al cuestionario
    Public Function ListaChequeoDiligenciado(ByVal idEmpresa As Integer, ByVal idEstudio As Integer) As DataSet Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.ListaChequeoDiligenciado
        ' Returns the study's questionnaire with each answer shown as an 'X' in one of four
        ' columns, together with the stored comment.
        Dim coCriterios As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' Each CASE marks one column from the answer value. A value of 5 marks S, 4 marks CS, 3
        ' marks SAV and 0 marks NS. Any other value, such as 2, leaves all four columns blank. The
        ' INNER JOIN on Respuesta leaves out questions that have not been answered.
        Dim sSql As String = "SELECT CriterioCobit.idCriterio, " & _
        "CriterioCobit.nombreCriterio, " & _
        "PreguntaCobit.idPregunta, " & _
        "PreguntaCobit.descripcionPregunta, " & _
        "CuestionarioCriterioCobit.Comentario, " & _
        "Respuesta.valorRespuesta, " & _
         "CASE " & _
           "WHEN Respuesta.valorRespuesta = 5 THEN 'X' " & _
           "ELSE '' " & _
        "END AS S, " & _
        "CASE " & _
           "WHEN Respuesta.valorRespuesta = 4 THEN 'X' " & _
           "ELSE '' " & _
        "END AS CS, " & _
         "CASE " & _
           "WHEN Respuesta.valorRespuesta = 3 THEN 'X' " & _
           "ELSE '' " & _
        "END AS SAV, " & _
         "CASE " & _
           "WHEN Respuesta.valorRespuesta = 0 THEN 'X' " & _
           "ELSE '' " & _
        "END AS NS " & _
        "FROM CriterioCobit " & _
        "INNER JOIN CriteriosPorEstudio ON CriteriosPorEstudio.idCriterio = CriterioCobit.idCriterio " & _
        "INNER JOIN CuestionarioCriterioCobit ON CuestionarioCriterioCobit.idCriterioEstudio = CriteriosPorEstudio.idCriterioEstudio " & _
        "INNER JOIN PreguntaCobit ON PreguntaCobit.idCriterio = CriterioCobit.idCriterio " & _
        "AND PreguntaCobit.idPregunta = CuestionarioCriterioCobit.idPregunta " & _
        "INNER JOIN Respuesta ON Respuesta.idRespuesta = CuestionarioCriterioCobit.idRespuesta " & _
        "WHERE CriterioCobit.idEmpresa = @idEmpresa AND CriteriosPorEstudio.idEstudio = @idEstudio AND CuestionarioCriterioCobit.idEstudio = @idEstudio AND PreguntaCobit.idEmpresa = @idEmpresa"

        Dim dt As New DataSet
        Dim prms(1) As CmdParameter
        prms(0) = New CmdParameter("@idEmpresa", idEmpresa)
        prms(1) = New CmdParameter("@idEstudio", idEstudio)
        coCriterios.ExecuteQuery(dt, sSql, CommandType.Text, prms)

        Return dt
    End Function


    ''' <summary>
    ''' Returns the full questionnaire rows of a study, or of one link when idCriterioEstudio is not
    ''' empty. This is the data behind answering the questions.
    ''' </summary>
    Public Function Cuestionario(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idCriterioEstudio As String) As DataSet Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.Cuestionario
        Dim coCriterios As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' Respuesta is LEFT JOINed, unlike in the checklist queries. Unanswered questions are
        ' still returned, with valorRespuesta set to NULL.
        Dim sSql As String = "SELECT CriterioCobit.idCriterio, " & _
                             "CriterioCobit.nombreCriterio, " & _
                             "PreguntaCobit.idPregunta, " & _
                             "PreguntaCobit.descripcionPregunta, " & _
                             "CuestionarioCriterioCobit.*, " & _
                             "Respuesta.valorRespuesta " & _
                             "FROM CriterioCobit " & _
                             "INNER JOIN CriteriosPorEstudio ON CriteriosPorEstudio.idCriterio = CriterioCobit.idCriterio " & _
                             "INNER JOIN CuestionarioCriterioCobit ON CuestionarioCriterioCobit.idCriterioEstudio = CriteriosPorEstudio.idCriterioEstudio " & _
                             "INNER JOIN PreguntaCobit ON PreguntaCobit.idCriterio = CriterioCobit.idCriterio " & _
                             "AND PreguntaCobit.idPregunta = CuestionarioCriterioCobit.idPregunta " & _
                             "LEFT JOIN Respuesta ON Respuesta.idRespuesta = CuestionarioCriterioCobit.idRespuesta " & _
                             "WHERE CriterioCobit.idEmpresa = @idEmpresa " & _
                             "AND CriteriosPorEstudio.idEstudio = @idEstudio " & _
                             "AND CuestionarioCriterioCobit.idEstudio = @idEstudio " & _
                             "AND PreguntaCobit.idEmpresa = @idEmpresa " & _
                             "AND CriteriosPorEstudio.idCriterioEstudio = IsNull(@idCriterioEstudio, CriteriosPorEstudio.idCriterioEstudio)"

        Dim dt As New DataSet
        Dim prms(2) As CmdParameter
        prms(0) = New CmdParameter("@idEmpresa", idEmpresa)
        prms(1) = New CmdParameter("@idEstudio", idEstudio)
        prms(2) = New CmdParameter("@idCriterioEstudio", IIf(idCriterioEstudio = "", DBNull.Value, idCriterioEstudio))
        coCriterios.ExecuteQuery(dt, sSql, CommandType.Text, prms)

        Return dt
    End Function

  
    ''' <summary>
    ''' Stores the answer and comment on one questionnaire row, identified by
    ''' idCuestionarioCriterio. Calling it again overwrites both values.
    ''' </summary>
    Public Function ActualizaCuestionario(ByVal idRespuesta As Integer, ByVal Comentario As String, ByVal idCuestionarioCriterio As Integer) As Integer Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.ActualizaCuestionario
        Dim coConclusion As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sSql As String = "UPDATE CuestionarioCriterioCobit SET idRespuesta = @idRespuesta, Comentario = @Comentario WHERE idCuestionarioCriterio = @idCuestionarioCriterio "

        Dim prms(2) As CmdParameter
        prms(0) = New CmdParameter("@idRespuesta", idRespuesta)
        prms(1) = New CmdParameter("@Comentario", Comentario)
        prms(2) = New CmdParameter("@idCuestionarioCriterio", idCuestionarioCriterio)
        Return coConclusion.ExecuteScalar(sSql, CommandType.Text, prms)
    End Function

    ''' <summary>
    ''' Returns the study's questionnaire rows whose idRespuesta is still NULL. An empty result
    ''' means every assigned question has an answer.
    ''' </summary>
    Public Function PreguntaSinRespuesta(ByVal idEmpresa As Integer, ByVal idEstudio As String) As DataSet Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.PreguntaSinRespuesta
        Dim coConsulta As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sSql As String = "SELECT CriterioCobit.idCriterio, " & _
            "CriterioCobit.nombreCriterio, " & _
            "PreguntaCobit.idPregunta, " & _
            "PreguntaCobit.descripcionPregunta, " & _
            "CuestionarioCriterioCobit.* " & _
            "FROM CriterioCobit " & _
            "INNER JOIN CriteriosPorEstudio ON CriteriosPorEstudio.idCriterio = CriterioCobit.idCriterio " & _
            "INNER JOIN CuestionarioCriterioCobit ON CuestionarioCriterioCobit.idCriterioEstudio = CriteriosPorEstudio.idCriterioEstudio " & _
            " INNER JOIN PreguntaCobit ON PreguntaCobit.idCriterio = CriterioCobit.idCriterio " & _
            "AND PreguntaCobit.idPregunta = CuestionarioCriterioCobit.idPregunta " & _
            "WHERE CriterioCobit.idEmpresa = @idEmpresa " & _
            "AND CriteriosPorEstudio.idEstudio = @idEstudio " & _
            "AND CuestionarioCriterioCobit.idEstudio = @idEstudio " & _
            "AND PreguntaCobit.idEmpresa = @idEmpresa " & _
            "AND CuestionarioCriterioCobit.idRespuesta IS NULL "

        Dim prms(1) As CmdParameter
        prms(0) = New CmdParameter("@idEmpresa", idEmpresa)
        prms(1) = New CmdParameter("@idEstudio", idEstudio)
        Dim dt As New DataSet
        coConsulta.ExecuteQuery(dt, sSql, CommandType.Text, prms)

        Return dt
    End Function

    ''' <summary>
    ''' Scores each criterion of a study from its questionnaire answers. It returns the maximum
    ''' score, the points, the percentage, and six values from dbo.fn_PEDespuesPruebas, ordered by
    ''' idCriterio.
    ''' </summary>
    Public Function ResultadoEvaluacion(ByVal idEmpresa As Integer, ByVal idEstudio As String) As DataSet Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.ResultadoEvaluacion
        Dim coResultado As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' Pmp is five times the number of questionnaire rows of the criterion in the study,
        ' counting unanswered rows. Puntos sums only answered rows. For example, 4 questions
        ' answered 5, 4, 3 and 0 give Pmp 20, Puntos 12 and Porcentaje Round(12/20, 4)*100 =
        ' 60.00. Casting Pmp to Decimal(5,2) keeps the division from being integer division and
        ' limits Pmp to below 1000.
        Dim sSql As String = "SELECT CriterioCobit.idCriterio, " & _
            "CriterioCobit.nombreCriterio, " & _
            "Puntaje.Pmp, " & _
            "SUM(Respuesta.valorRespuesta) AS Puntos, " & _
            "Round(SUM(Respuesta.valorRespuesta) / Cast(Puntaje.Pmp AS Decimal(5, 2)), 4) * 100 AS Porcentaje, " & _
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(SUM(Respuesta.valorRespuesta) / Cast(Puntaje.Pmp AS Decimal(5, 2)), 4) * 100, 'VP') AS valorProteccion, " & _
                  "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(SUM(Respuesta.valorRespuesta) / Cast(Puntaje.Pmp AS Decimal(5, 2)), 4) * 100, 'CP') AS colorProteccion, " & _
                  "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(SUM(Respuesta.valorRespuesta) / Cast(Puntaje.Pmp AS Decimal(5, 2)), 4) * 100, 'DP') AS descripcionProteccion, " & _
                  "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(SUM(Respuesta.valorRespuesta) / Cast(Puntaje.Pmp AS Decimal(5, 2)), 4) * 100, 'VR') AS valorResidual, " & _
                  "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(SUM(Respuesta.valorRespuesta) / Cast(Puntaje.Pmp AS Decimal(5, 2)), 4) * 100, 'CR') AS colorResidual, " & _
                  "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(SUM(Respuesta.valorRespuesta) / Cast(Puntaje.Pmp AS Decimal(5, 2)), 4) * 100, 'DR') AS descripcionResidual " & _
            "FROM CriterioCobit " & _
            "INNER JOIN CriteriosPorEstudio ON CriteriosPorEstudio.idCriterio = CriterioCobit.idCriterio " & _
            "INNER JOIN CuestionarioCriterioCobit ON CuestionarioCriterioCobit.idCriterioEstudio = CriteriosPorEstudio.idCriterioEstudio " & _
            "INNER JOIN Respuesta ON Respuesta.idRespuesta = CuestionarioCriterioCobit.idRespuesta " & _
            "INNER JOIN (SELECT CriterioCobit.idCriterio, " & _
            "Count(1) * 5 AS Pmp " & _
            "FROM CriterioCobit " & _
            "INNER JOIN CriteriosPorEstudio ON CriteriosPorEstudio.idCriterio = CriterioCobit.idCriterio " & _
            "INNER JOIN CuestionarioCriterioCobit ON CuestionarioCriterioCobit.idCriterioEstudio = CriteriosPorEstudio.idCriterioEstudio " & _
            "WHERE CriterioCobit.idEmpresa = @idEmpresa AND CriteriosPorEstudio.idEstudio = @idEstudio " & _
            "AND CuestionarioCriterioCobit.idEstudio = @idEstudio GROUP BY CriterioCobit.idCriterio ) AS Puntaje " & _
            "ON Puntaje.idCriterio = CriterioCobit.idCriterio " & _
             "WHERE CriterioCobit.idEmpresa = @idEmpresa " & _
             "AND CriteriosPorEstudio.idEstudio = @idEstudio " & _
             "AND CuestionarioCriterioCobit.idEstudio = @idEstudio " & _
             "GROUP BY CriterioCobit.idCriterio, " & _
             "CriterioCobit.nombreCriterio, " & _
             "Puntaje.Pmp " & _
             "ORDER BY CriterioCobit.idCriterio "

        Dim dt As New DataSet
        Dim prms(1) As CmdParameter
        prms(0) = New CmdParameter("@idEmpresa", idEmpresa)
        prms(1) = New CmdParameter("@idEstudio", idEstudio)
        coResultado.ExecuteQuery(dt, sSql, CommandType.Text, prms)

        Return dt
    End Function


    ''' <summary>
    ''' Uses the same per-criterion scoring as ResultadoEvaluacion and adds the link key, the stored
    ''' conclusion and a Terminado flag, so the conclusion step can see which criteria still need
    ''' text.
    ''' </summary>
    Public Function ConclusionResultado(ByVal idEmpresa As Integer, ByVal idEstudio As String) As DataSet Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.ConclusionResultado
        Dim coConclusion As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' Terminado is 1 when the LEFT JOIN finds a conclusion and 0 otherwise. Because Conclusion
        ' is in the GROUP BY, a link with two conclusion rows would appear twice.
        ' AgregarConclusion keeps one row per link.
        Dim sSql As String = "SELECT CriterioCobit.idCriterio, " & _
            "CriterioCobit.nombreCriterio, " & _
            "Puntaje.Pmp, " & _
            "SUM(Respuesta.valorRespuesta) AS Puntos, " & _
            "CriteriosPorEstudio.idCriterioEstudio, " & _
            "Round(SUM(Respuesta.valorRespuesta) / Cast(Puntaje.Pmp AS Decimal(5, 2)), 4) * 100 AS Porcentaje, " & _
            "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(SUM(Respuesta.valorRespuesta) / Cast(Puntaje.Pmp AS Decimal(5, 2)), 4) * 100, 'VP') AS valorProteccion, " & _
                  "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(SUM(Respuesta.valorRespuesta) / Cast(Puntaje.Pmp AS Decimal(5, 2)), 4) * 100, 'CP') AS colorProteccion, " & _
                  "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(SUM(Respuesta.valorRespuesta) / Cast(Puntaje.Pmp AS Decimal(5, 2)), 4) * 100, 'DP') AS descripcionProteccion, " & _
                  "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(SUM(Respuesta.valorRespuesta) / Cast(Puntaje.Pmp AS Decimal(5, 2)), 4) * 100, 'VR') AS valorResidual, " & _
                  "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(SUM(Respuesta.valorRespuesta) / Cast(Puntaje.Pmp AS Decimal(5, 2)), 4) * 100, 'CR') AS colorResidual, " & _
                  "dbo.fn_PEDespuesPruebas(@idEmpresa, Round(SUM(Respuesta.valorRespuesta) / Cast(Puntaje.Pmp AS Decimal(5, 2)), 4) * 100, 'DR') AS descripcionResidual, " & _
            "ConclusionesCriteriosCobit.Conclusion, " & _
            "CASE " & _
            "WHEN ConclusionesCriteriosCobit.Conclusion IS NULL THEN 0 " & _
            "ELSE 1 " & _
            "END " & _
            "AS Terminado " & _
            "FROM CriterioCobit " & _
            "INNER JOIN CriteriosPorEstudio ON CriteriosPorEstudio.idCriterio = CriterioCobit.idCriterio " & _
            "INNER JOIN CuestionarioCriterioCobit ON CuestionarioCriterioCobit.idCriterioEstudio = CriteriosPorEstudio.idCriterioEstudio " & _
            "INNER JOIN Respuesta ON Respuesta.idRespuesta = CuestionarioCriterioCobit.idRespuesta " & _
            "INNER JOIN (SELECT CriterioCobit.idCriterio, " & _
            "Count(1) * 5 AS Pmp " & _
            "FROM CriterioCobit " & _
            "INNER JOIN CriteriosPorEstudio ON CriteriosPorEstudio.idCriterio = CriterioCobit.idCriterio " & _
            "INNER JOIN CuestionarioCriterioCobit ON CuestionarioCriterioCobit.idCriterioEstudio = CriteriosPorEstudio.idCriterioEstudio " & _
            "WHERE CriterioCobit.idEmpresa = @idEmpresa AND CriteriosPorEstudio.idEstudio = @idEstudio " & _
            "AND CuestionarioCriterioCobit.idEstudio = @idEstudio GROUP BY CriterioCobit.idCriterio ) AS Puntaje " & _
            "ON Puntaje.idCriterio = CriterioCobit.idCriterio " & _
            "LEFT JOIN ConclusionesCriteriosCobit ON ConclusionesCriteriosCobit.idCriterioEstudio = CriteriosPorEstudio.idCriterioEstudio " & _
            "WHERE CriterioCobit.idEmpresa = @idEmpresa AND CriteriosPorEstudio.idEstudio = @idEstudio AND CuestionarioCriterioCobit.idEstudio = @idEstudio " & _
            "GROUP BY CriterioCobit.idCriterio, " & _
            "CriterioCobit.nombreCriterio, " & _
            "Puntaje.Pmp, " & _
            "ConclusionesCriteriosCobit.Conclusion, " & _
            "CriteriosPorEstudio.idCriterioEstudio " & _
            "ORDER BY CriterioCobit.idCriterio"

        Dim dt As New DataSet
        Dim prms(1) As CmdParameter
        prms(0) = New CmdParameter("@idEmpresa", idEmpresa)
        prms(1) = New CmdParameter("@idEstudio", idEstudio)
        coConclusion.ExecuteQuery(dt, sSql, CommandType.Text, prms)

        Return dt
    End Function

    ''' <summary>
    ''' Saves the conclusion of one study link. It inserts the first time and afterwards overwrites
    ''' the existing text, so each idCriterioEstudio keeps a single conclusion row.
    ''' </summary>
    Public Function AgregarConclusion(ByVal idCriterioEstudio As Integer, ByVal Conclusion As String) As Integer Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.AgregarConclusion
        Dim coConclusion As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        ' IF NOT EXISTS chooses between INSERT and UPDATE inside one batch, so the caller does not
        ' need to know whether a conclusion was saved before.
        Dim sSql As String = "IF NOT EXISTS (SELECT TOP 1 1 FROM ConclusionesCriteriosCobit WHERE idCriterioEstudio = @idCriterioEstudio) INSERT INTO ConclusionesCriteriosCobit (idCriterioEstudio, Conclusion) VALUES (@idCriterioEstudio, @Conclusion) ELSE UPDATE ConclusionesCriteriosCobit SET Conclusion = @Conclusion WHERE idCriterioEstudio = @idCriterioEstudio"

        Dim prms(1) As CmdParameter
        prms(0) = New CmdParameter("@idCriterioEstudio", idCriterioEstudio)
        prms(1) = New CmdParameter("@Conclusion", Conclusion)
        Return coConclusion.ExecuteScalar(sSql, CommandType.Text, prms)
    End Function

    ''' <summary>
    ''' Returns the conclusion rows of one study link. The id arrives as a string and is sent as
    ''' given, with no empty-to-NULL rule, so an empty string does not widen the query.
    ''' </summary>
    Public Function ConsultarConclusion(ByVal idCriterioEstudio As String) As DataSet Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.ConsultarConclusion
        Dim coConclusion As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sSql As String = "SELECT * FROM ConclusionesCriteriosCobit WHERE idCriterioEstudio = @idCriterioEstudio "

        Dim dt As New DataSet
        Dim prms(0) As CmdParameter
        prms(0) = New CmdParameter("@idCriterioEstudio", idCriterioEstudio)
        coConclusion.ExecuteQuery(dt, sSql, CommandType.Text, prms)

        Return dt
    End Function

    ''' <summary>
    ''' Returns the report rows of a study, made of each criterion with its conclusion. The INNER
    ''' JOIN leaves out criteria that have no conclusion saved yet.
    ''' </summary>
    Public Function InformeAuditoria(ByVal idEmpresa As Integer, ByVal idEstudio As String) As DataSet Implements Com.Alvozo.AccesoDatos.audConfiguracionAuditoria.IaudDaoCriterioCobit.InformeAuditoria
        Dim coConclusion As IDataBase = CType(ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
        Dim sSql As String = "SELECT CriterioCobit.idCriterio, CriterioCobit.nombreCriterio, ConclusionesCriteriosCobit.idConclusion, ConclusionesCriteriosCobit.Conclusion FROM CriterioCobit " & _
            "INNER JOIN CriteriosPorEstudio ON CriteriosPorEstudio.idCriterio = CriterioCobit.idCriterio " & _
            "INNER JOIN ConclusionesCriteriosCobit ON ConclusionesCriteriosCobit.idCriterioEstudio = CriteriosPorEstudio.idCriterioEstudio " & _
            "WHERE CriterioCobit.idEmpresa = @idEmpresa AND CriteriosPorEstudio.idEstudio = @idEstudio "

        Dim dt As New DataSet
        Dim prms(1) As CmdParameter
        prms(0) = New CmdParameter("@idEmpresa", idEmpresa)
        prms(1) = New CmdParameter("@idEstudio", idEstudio)
        coConclusion.ExecuteQuery(dt, sSql, CommandType.Text, prms)
        Return dt
    End Function


End Class
End Namespace
