' Reads and changes which Cargo rows are linked, through CargosPlanEjecucionPruebas, to a
' design-and-test plan identified by study, stage and selected technique. The two queries return a
' DataSet whose seleccionado column is the Cargo's id when it is linked and 0 otherwise. The save
' and delete methods each handle one link taken from a TblCargosPruebasRow, catching failures as
' -1. Each method fetches the database service per call.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.DsCargosPruebas
Namespace audEjecutarAuditoria
Public Class audDaoCargos
    ''' <summary>
    ''' Lists every Cargo of the company, whether linked or not. The plan conditions sit in the ON
    ''' clause of the inner join, so they only choose which links match, and the RIGHT JOIN keeps
    ''' each Cargo without a match, giving seleccionado 0 and a NULL idDisennoyPlanPruebas.
    ''' </summary>
    Public Function CargosporEstudioPruebasSeleccionados(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idEtapa As String, ByVal idtecnicaAuditoriaSeleccionada As Integer, Optional ByVal idCargo As String = "", Optional ByVal describeCargo As String = "") As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String
        'Esta consulta esta guardando cargos seleccionados para disenyo y pruebas nada mas que ya no se usa por eso si se guardan los cargos seleccionados no se puede desligar del apartado de diseño y pruebas y se quedaria viculada
        sql = "  SELECT c.idCargo , c.nombreCargo, ISNULL(cp.idCargo,0) as seleccionado,cp.idDisennoyPlanPruebas  " & _
       " FROM DisennoyPlanEjecucionPruebas dp " & _
       " INNER JOIN CargosPlanEjecucionPruebas cp " & _
       " 	ON dp.idDisennoyPlanPruebas=cp.idDisennoyPlanPruebas " & _
       " 	and dp.idEtapa = @idEtapa " & _
       " 	and dp.idEstudio= @idEstudio " & _
       " 	and dp.idTecnicaAuditoriaSeleccionada=@idTecnicaAuditoriaSeleccionada " & _
       " RIGHT JOIN Cargo c " & _
       " 	ON c.idCargo=cp.idCargo " & _
       " WHERE c.idEmpresa = @idEmpresa"
        'Esto se debe de hacer para cada uno de los parámetros
        If idCargo <> "" Then
            sql = sql + " AND c.idCargo = @idCargo"
        End If

        If describeCargo <> "" Then
            ' The text is matched anywhere in nombreCargo, and any % or _ it contains still act as
            ' LIKE wildcards.
            sql = sql + " AND c.nombreCargo like '%' + @describeCargo + '%'"
        End If

        Dim ds As New DataSet
        'Esto se debe de hacer para cada uno de los parámetros
        Dim args(3) As CmdParameter
        args(0) = New CmdParameter("@idEstudio", idEstudio)
        args(1) = New CmdParameter("@idEmpresa", idEmpresa)
        args(2) = New CmdParameter("@idEtapa", idEtapa)
        args(3) = New CmdParameter("@idtecnicaAuditoriaSeleccionada", idtecnicaAuditoriaSeleccionada)
        If idCargo <> "" Then
            ' ReDim Preserve args(args.Length) adds one slot: four entries (upper bound 3) become
            ' five, and the new parameter goes in the last slot. With both filters the array ends
            ' at six entries, matching the two appended placeholders.
            ReDim Preserve args(args.Length)
            args(args.Length - 1) = New CmdParameter("@idCargo", idCargo)
        End If
        If describeCargo <> "" Then
            ReDim Preserve args(args.Length)
            args(args.Length - 1) = New CmdParameter("@describeCargo", describeCargo)
        End If
        db.ExecuteQuery(ds, sql, CommandType.Text, args)
        Return ds
    End Function
 ''' <summary>
 ''' Uses the same plan joins but INNER-joins Cargo, so only linked Cargo rows come back and
 ''' seleccionado always equals idCargo.
 ''' </summary>
 Public Function CargosSeleccionados(ByVal idEmpresa As Integer, ByVal idEstudio As Integer, ByVal idEtapa As String, ByVal idtecnicaAuditoriaSeleccionada As Integer) As DataSet
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String

       sql = "  SELECT c.idCargo , c.nombreCargo, ISNULL(cp.idCargo,0) as seleccionado,cp.idDisennoyPlanPruebas  " & _
             " FROM DisennoyPlanEjecucionPruebas dp " & _
             " INNER JOIN CargosPlanEjecucionPruebas cp " & _
             " 	ON dp.idDisennoyPlanPruebas=cp.idDisennoyPlanPruebas " & _
             " 	and dp.idEtapa = @idEtapa " & _
             " 	and dp.idEstudio= @idEstudio " & _
             " 	and dp.idTecnicaAuditoriaSeleccionada=@idTecnicaAuditoriaSeleccionada " & _
             " INNER JOIN Cargo c " & _
             " 	ON c.idCargo=cp.idCargo " & _
             " WHERE c.idEmpresa = @idEmpresa"
  

        Dim ds As New DataSet
        'Esto se debe de hacer para cada uno de los parámetros
        Dim args(3) As CmdParameter
        args(0) = New CmdParameter("@idEstudio", idEstudio)
        args(1) = New CmdParameter("@idEmpresa", idEmpresa)
        args(2) = New CmdParameter("@idEtapa", idEtapa)
        args(3) = New CmdParameter("@idtecnicaAuditoriaSeleccionada", idtecnicaAuditoriaSeleccionada)
        db.ExecuteQuery(ds, sql, CommandType.Text, args)
        Return ds
    End Function



    ''' <summary>
    ''' Inserts one link and returns the count from ExecuteNonQuery, or -1 if anything throws.
    ''' Finally calls db.Close() on both paths after the return value is set.
    ''' </summary>
    Public Function GuardarCargosSeleccionados(ByVal fila As TblCargosPruebasRow) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String

        sql = "INSERT INTO CargosPlanEjecucionPruebas (idDisennoyPlanPruebas,idCargo) " & _
        " VALUES (@idDisennoPlanPruebas, @idCargo) "

        Dim cls As Integer
        Try
            Dim args(1) As CmdParameter


            args(0) = New CmdParameter("@idDisennoPlanPruebas", fila.idDisennoyPlanPruebas)
            args(1) = New CmdParameter("@idCargo", fila.idCargo)


            cls = db.ExecuteNonQuery(sql, CommandType.Text, args)
            Return cls
        Catch
            Return -1
        Finally
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Deletes the link that matches both keys of the row, returning -1 on any exception and
    ''' calling db.Close() in Finally.
    ''' </summary>
    Public Function EliminarCargosSeleccionados(ByVal fila As TblCargosPruebasRow) As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim sql As String

        sql = "DELETE FROM CargosPlanEjecucionPruebas WHERE " & _
        " idDisennoyPlanPruebas = @idDisennoPlanPruebas" & _
         " AND idCargo = @idCargo "

        Dim cls As Integer
        Try
            Dim args(1) As CmdParameter


            args(0) = New CmdParameter("@idDisennoPlanPruebas", fila.idDisennoyPlanPruebas)
            args(1) = New CmdParameter("@idCargo", fila.idCargo)

            cls = db.ExecuteNonQuery(sql, CommandType.Text, args)
            Return cls
        Catch
            Return -1
        Finally
            db.Close()
        End Try
    End Function

End Class
End Namespace
