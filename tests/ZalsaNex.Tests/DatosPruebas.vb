Imports Xunit
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatosImpl.audConfiguracionEmpresa
Imports Com.Alvozo.AccesoDatosImpl.audEjecutarAuditoria
Imports Com.Alvozo.AccesoDatosImpl
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.Core.Seguridad.Dao

' The database through the SQL Server stand-in: DAOs of 002 and 004 as the program joins them.
Public Class DatosPruebas

    <Fact>
    Public Sub UnDaoGuardaConScopeIdentityYLeeLaFilaEnSuDataSetTipado()
        Dim dao As New audDaoTipoEmpresa
        Dim ds As New DsTipoEmpresa
        Dim fila = ds.TblTipoEmpresa.NewTblTipoEmpresaRow()
        fila.idTipoEmpresa = 0
        fila.nombreTipoEmpresa = "Cooperativa de prueba"
        ds.TblTipoEmpresa.AddTblTipoEmpresaRow(fila)
        Dim db = Bd.Nueva()
        dao.GuardarTipoEmpresa(ds, db)
        db.Close()

        Assert.True(ds.TblTipoEmpresa(0).idTipoEmpresa > 0)
        Dim leido = dao.ConsultarTipoEmpresasPoridTipoEmpresa(ds.TblTipoEmpresa(0).idTipoEmpresa)
        Assert.Equal("Cooperativa de prueba", leido.TblTipoEmpresa(0).nombreTipoEmpresa)
        ' the column comes back in the case the DataSet names it, not as an extra column
        Assert.Equal(ds.TblTipoEmpresa.Columns.Count, leido.TblTipoEmpresa.Columns.Count)
    End Sub

    <Fact>
    Public Sub UnaTransaccionDeshechaNoDejaNadaYCerrarDosVecesNoFalla()
        Dim db = Bd.Nueva()
        db.BeginTran()
        db.ExecuteNonQuery("INSERT INTO TipoEmpresa (nombreTipoEmpresa) VALUES (@nombre)", CommandType.Text, New CmdParameter("@nombre ", "Deshecha"))
        Assert.Equal(1, CInt(db.ExecuteScalar("SELECT COUNT(*) FROM TipoEmpresa WHERE nombreTipoEmpresa = @NOMBRE", CommandType.Text, New CmdParameter("@nombre", "Deshecha"))))
        db.RollbackTran()
        db.Close()
        db.Close()
        Assert.Equal(0, CInt(Bd.Valor("SELECT COUNT(*) FROM TipoEmpresa WHERE nombreTipoEmpresa = @p0", "Deshecha")))
        ' a rollback with no transaction open does nothing
        Dim otra = Bd.Nueva()
        otra.RollbackTran()
        otra.Close()
    End Sub

    <Fact>
    Public Sub ElMenuYLaRutaSalenDeLosDatosIniciales()
        Dim menu = SiteMapDao.ObtenerInstancia().ObtenerMenu("04", 1, 0, 1, 1)
        Dim ids = menu.Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("idMenu"))).ToList()
        Assert.Contains("0401", ids)
        Assert.All(ids, Sub(id) Assert.True(id.StartsWith("04") AndAlso id.Length > 2))
        Dim fila = menu.Tables(0).Select("idMenu = '0401'")(0)
        Assert.Equal("A", CStr(fila("estado")))

        Dim ruta = SiteMapDao.ObtenerInstancia().GeneraRutasPagina("0401")
        Assert.True(ruta.Tables(0).Rows.Count >= 1)
    End Sub

    <Fact>
    Public Sub ElAvanceSeInsertaLaPrimeraVezYSeActualizaLaSegunda()
        Bd.Ejecutar("DELETE FROM AvanceAuditoria WHERE idEstudio = @p0", 9001)
        Dim dao As New audDaoAvanceAuditoria
        Dim ds As New DsAvanceAuditoria
        Dim fila = ds.TblAvanceAuditoria.NewTblAvanceAuditoriaRow()
        fila.idEmpresa = 1 : fila.idEstudio = 9001 : fila.idEtapa = "E1" : fila.horasReales = 4
        Assert.Equal(1, dao.GuardarAvanceAuditoria(fila))
        fila.horasReales = 7
        Assert.Equal(1, dao.GuardarAvanceAuditoria(fila))
        Assert.Equal(1, CInt(Bd.Valor("SELECT COUNT(*) FROM AvanceAuditoria WHERE idEstudio = @p0", 9001)))
        Assert.Equal(7, CInt(Bd.Valor("SELECT horasReales FROM AvanceAuditoria WHERE idEstudio = @p0", 9001)))
    End Sub

    <Fact>
    Public Sub ElPivoteReparteLasRecomendacionesPorEstadoDeAtencion()
        For Each tabla In {"EjecucionSeguimiento WHERE idPlanResponsablesSeguimiento", "PlanResponsablesSeguimiento WHERE idPlanResponsableSeguimiento",
                           "RecomendacionesHallazgosAuditoria WHERE idRecomendacion", "HallazgosAuditoria WHERE idHallazgo", "Escenario WHERE idEscenario",
                           "AreaOrganizacional WHERE idArea", "Funcionario WHERE idFuncionario"}
            Bd.Ejecutar("DELETE FROM " & tabla & " BETWEEN 9000 AND 9099")
        Next
        Bd.Ejecutar("INSERT INTO Escenario (idEscenario, descripcionEscenario) VALUES (@p0, @p1)", 9002, "Escenario de prueba")
        Bd.Ejecutar("INSERT INTO HallazgosAuditoria (idHallazgo, idEstudio, idEscenario) VALUES (@p0, @p1, @p2)", 9002, 9002, 9002)
        Bd.Ejecutar("INSERT INTO AreaOrganizacional (idArea, nombreArea, idEmpresa) VALUES (@p0, @p1, 1)", 9002, "Area de prueba")
        Bd.Ejecutar("INSERT INTO Funcionario (idFuncionario) VALUES (@p0)", 9002)
        For i As Integer = 1 To 4
            Bd.Ejecutar("INSERT INTO RecomendacionesHallazgosAuditoria (idRecomendacion, idHallazgo) VALUES (@p0, @p1)", 9010 + i, 9002)
            Bd.Ejecutar("INSERT INTO PlanResponsablesSeguimiento (idPlanResponsableSeguimiento, idRecomendacion, idFuncionario, idArea, idEstudio, TipoSeguimiento, TipoResponsabilidad) VALUES (@p0, @p1, @p2, @p2, @p3, 'C', 'I')", 9010 + i, 9010 + i, 9002, 9002)
        Next
        ' one implanted, one in process, two without follow-up (they count as "por iniciar")
        Bd.Ejecutar("INSERT INTO EjecucionSeguimiento (idPlanResponsablesSeguimiento, EstadoAtencion) VALUES (@p0, 1)", 9011)
        Bd.Ejecutar("INSERT INTO EjecucionSeguimiento (idPlanResponsablesSeguimiento, EstadoAtencion) VALUES (@p0, 3)", 9012)

        Dim ds = New audDaoEjecucionSeguimiento().ReporteGraficaEstadisticaEstadoRecomendaciones(9002, "I", "C")
        Dim porcentaje = ds.Tables(0).Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r("EstadoAtencion")), Function(r) CDec(r("porcentaje")))
        Assert.Equal(25D, porcentaje("implantada"))
        Assert.Equal(50D, porcentaje("poriniciar"))
        Assert.Equal(25D, porcentaje("enproceso"))
        Assert.Equal(0D, porcentaje("aplazada"))
    End Sub

End Class
