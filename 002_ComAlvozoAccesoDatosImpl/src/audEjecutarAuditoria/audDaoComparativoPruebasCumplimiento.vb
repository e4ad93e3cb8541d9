' Runs the stored procedure SP_ReporteComparativoPruebasCumplimiento with study, area, company and
' stage values, and returns whatever it fills into a new DataSet.
Imports Com.Alvozo.AccesoDatos

Namespace audEjecutarAuditoria
Public Class audDaoComparativoPruebasCumplimiento

    Public Function ComparacionRiesgoResidualAntesyDespuesPruebas(ByVal idEstudio As Integer, ByVal idArea As Integer, ByVal idEmpresa As Integer, ByVal idEtapa As String) As DataSet
        Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Dim comando As String = "SP_ReporteComparativoPruebasCumplimiento"
		 Dim dsResultado As New DataSet()
        ' In VB the bound 3 gives four slots, 0 to 3, and all four are filled before the query
        ' runs.
        Dim parameters(3) As CmdParameter

        parameters(0) = New CmdParameter("@idEstudio", idEstudio)
		' An idArea of 0 is passed as database NULL rather than as the number 0.
		If idArea = 0 Then
            parameters(1) = New CmdParameter("@idArea", DBNull.Value)
        Else
            parameters(1) = New CmdParameter("@idArea", idArea)
        End If
        parameters(2) = New CmdParameter("@idEmpresa", idEmpresa)
        parameters(3) = New CmdParameter("@idEtapa", idEtapa)

        ' The DataSet is filled in place by ExecuteQuery and then returned.
        dataBase.ExecuteQuery(dsResultado, comando, CommandType.StoredProcedure, parameters)
        Return dsResultado

    End Function
End Class
End Namespace
