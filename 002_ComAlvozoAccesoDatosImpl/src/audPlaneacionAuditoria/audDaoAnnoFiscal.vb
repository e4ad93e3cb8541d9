' Reads and writes fiscal-year rows and the completion state of audit jobs per fiscal year, with
' each method getting its own database service from the locator and running parameterized SQL
' text. Read methods fill a new DataSet through ExecuteQuery and do not call Close. Write methods
' return the affected-row count from ExecuteNonQuery, or -1 if anything throws, and close the
' connection in a Finally block. No state is kept between calls.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Namespace audPlaneacionAuditoria
Public Class audDaoAnnoFiscal


    ''' <summary>
    ''' Returns the year and state columns of the fiscal years whose state equals the argument.
    ''' </summary>
    Public Function ConsultarAnnoFiscalporEstado(ByVal Estado As String) As DataSet
        Dim dbConnection As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim consult As String

        consult = "  SELECT Annofiscal,Estado " +
                  "  FROM anofiscal " +
                  "  WHERE Estado = @Estado " +
                  "  "

        Dim ds As New DataSet
        Dim cmds(0) As CmdParameter
        cmds(0) = New CmdParameter("@Estado", Estado)
        dbConnection.ExecuteQuery(ds, consult, CommandType.Text, cmds)

        Return ds
    End Function

    ''' <summary>
    ''' Lists one company's audit jobs with their fiscal year and completion flag, optionally
    ''' limited to a single fiscal year.
    ''' </summary>
    Public Function ConsultarEstadoTrabajosAnnofiscal(ByVal AnnoFiscal As Integer, ByVal idEmpresa As Integer) As DataSet
        Dim dbConnection As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim consult As String

        consult = "  SELECT idTrabajoAuditoria,annoFiscal ,Terminado " +
                  "  FROM TrabajoAuditoriaSeleccionado " +
                  "  WHERE IdEmpresa = @idEmpresa " +
                  " AND         Annofiscal= isnull(@annofiscal,Annofiscal) "

        Dim ds As New DataSet
        Dim cmds(1) As CmdParameter

        ' A year of 0 is sent as a database null, so isnull(@annofiscal, Annofiscal) compares the
        ' column with itself and every year matches. For example, 0 returns all of the company's
        ' years, while 2015 returns only 2015 rows.
        If AnnoFiscal = 0 Then
            cmds(0) = New CmdParameter("@annoFiscal", DBNull.Value)
        Else
            cmds(0) = New CmdParameter("@annoFiscal", AnnoFiscal)
        End If
        cmds(1) = New CmdParameter("@idEmpresa", idEmpresa)
        dbConnection.ExecuteQuery(ds, consult, CommandType.Text, cmds)

        Return ds
    End Function

    ''' <summary>
    ''' Sets the state of the given fiscal year and returns the number of rows changed, so 0 means
    ''' the year does not exist.
    ''' </summary>
    Public Function ActualizarEstadoAnnoFiscal(ByVal AnnoFiscal As Integer, ByVal Estado As String) As Integer
        Dim dbConnection As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim consultaActualizar As String = "UPDATE anofiscal " +
                                            "SET Estado = @Estado " +
                                            " WHERE AnnoFiscal = @AnnoFiscal " +
                                            ""
        Try
            Dim cmds(1) As CmdParameter
            cmds(0) = New CmdParameter("@Annofiscal", AnnoFiscal)
            cmds(1) = New CmdParameter("@Estado", Estado)
            Return dbConnection.ExecuteNonQuery(consultaActualizar, CommandType.Text, cmds)
        Catch
            Return -1
        Finally
            ' Runs after both the return and the catch, releasing the connection obtained at the
            ' start.
            dbConnection.Close()
        End Try

    End Function

    'Proyecto 2014,Requerimiento 008,
    'Cambio 02, Funcionalidad 05, El sistema debe proponer como pre-requisito el año fiscal siguiente al último.
    Public Function ConsultarAnnofiscalSiguiente() As DataSet

        Dim dbConnection As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' ISNULL turns the maximum of an empty table into 0, so the first proposed year is 1. With
        ' a largest year of 2014, the single row holds annoFiscal 2015.
        Dim consult As String = "SELECT ISNULL(MAX(AnnoFiscal),0)+1 as annoFiscal " +
                                "FROM anoFiscal "

        Dim ds As New DataSet
        dbConnection.ExecuteQuery(ds, consult, CommandType.Text)

        Return ds
    End Function

    Public Function ConsultarAnnofiscal(ByVal annoFiscal As Integer) As DataSet
        Dim dbConnection As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim consult As String = "SELECT AnnoFiscal, FechaInicio, FechaFin " +
                                "FROM anoFiscal " +
                                "WHERE AnnoFiscal=isnull(@annofiscal,AnnoFiscal) "

        Dim ds As New DataSet
        Dim cmds(0) As CmdParameter


        ' As in the job query, 0 becomes a null, so every year is returned with its start and end
        ' dates.
        If annoFiscal = 0 Then

            cmds(0) = New CmdParameter("@annoFiscal", DBNull.Value)
        Else
            cmds(0) = New CmdParameter("@annoFiscal", annoFiscal)
        End If

        dbConnection.ExecuteQuery(ds, consult, CommandType.Text, cmds)

        Return ds

    End Function


    ''' <summary>
    ''' Adds a fiscal year with its date range, passing the year text on unchanged as the parameter
    ''' value. Returns the rows inserted, or -1 on failure.
    ''' </summary>
    Public Function InsertarAnnoFiscal(ByVal fechaInicial As DateTime, ByVal fechaFinal As DateTime, ByVal AnnoFiscal As String) As Integer
        Dim dbConnection As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)


        Dim consult As String = "INSERT INTO anofiscal" +
                                " (fechaInicio,FechaFin,AnnoFiscal)" +
                                "VALUES (@fechainicial,@fechafinal,@annofiscal)"
        Try
            Dim cms(2) As CmdParameter
            cms(0) = New CmdParameter("@fechainicial", fechaInicial)
            cms(1) = New CmdParameter("@fechafinal", fechaFinal)
            cms(2) = New CmdParameter("@annoFiscal", AnnoFiscal)

            Return dbConnection.ExecuteNonQuery(consult, CommandType.Text, cms)
        Catch
            Return -1

        Finally

            dbConnection.Close()
        End Try


    End Function


    ''' <summary>
    ''' Changes only the start and end dates of an existing year. Returns the rows changed, which is
    ''' 0 when the year is missing, or -1 on failure.
    ''' </summary>
    Public Function ActualizarAnnoFiscal(ByVal AnnoFiscal As Integer, ByVal fechaInicial As DateTime, ByVal fechaFinal As DateTime) As Integer

        Dim dbConnection As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

        Dim consultaActualizar As String = "UPDATE anofiscal " +
                                           "SET fechaInicio = @fechaInicial  , " +
                                           "FechaFin = @FechaFinal " +
                                           "WHERE AnnoFiscal = @AnnoFiscal " +
                                           ""

        Try
            Dim cmds(2) As CmdParameter
            cmds(0) = New CmdParameter("@Annofiscal", AnnoFiscal)
            cmds(1) = New CmdParameter("@fechaInicial", fechaInicial)
            cmds(2) = New CmdParameter("@FechaFinal", fechaFinal)

            Return dbConnection.ExecuteNonQuery(consultaActualizar, CommandType.Text, cmds)

        Catch
            Return -1

        Finally
            dbConnection.Close()
        End Try

    End Function


End Class

End Namespace
