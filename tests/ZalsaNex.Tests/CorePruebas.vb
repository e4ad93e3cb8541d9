Imports Xunit
Imports Com.Alvozo.Core.MaquinaDeEstados

' Part 004: the state machine the steps of a study rest on.
Public Class CorePruebas

    <Fact>
    Public Sub ElEstadoDeUnPasoSeGuardaYSeCambiaSinTocarLosOtrosYUnPasoDesconocidoSeRechaza()
        Const maquina As String = "MetodologiaSistemaGestionDeRiesgos"
        ' The machine definitions are loaded before any state is read or written. The step names
        ' used below must be steps of the loaded machine, and the last assertion shows that any
        ' other name is rejected.
        ProcesadorMaquinaDeEstados.CargarMaquinaDeEstados()
        ' Instance 199001 is deleted first, so its first read is Indefinido even after earlier
        ' runs.
        Bd.Ejecutar("DELETE FROM InstanciaMaquinaDeEstados WHERE idInstancia = @p0", 199001)
        Dim db = Bd.Nueva()
        Try
            Assert.Equal(EstadoPosible.Indefinido, ProcesadorMaquinaDeEstados.ObtenerEstadoInstancia(199001, maquina, "Segmento", db))
            ' Two updates of the same step leave only the last state, Terminado. The
            ' CategoriaRiesgo step of the same instance still reads Indefinido.
            ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(199001, maquina, "Segmento", EstadoPosible.EnProceso, db)
            ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(199001, maquina, "Segmento", EstadoPosible.Terminado, db)
            Assert.Equal(EstadoPosible.Terminado, ProcesadorMaquinaDeEstados.ObtenerEstadoInstancia(199001, maquina, "Segmento", db))
            Assert.Equal(EstadoPosible.Indefinido, ProcesadorMaquinaDeEstados.ObtenerEstadoInstancia(199001, maquina, "CategoriaRiesgo", db))
            Assert.Throws(Of ArgumentException)(Sub() ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(199001, maquina, "PasoQueNoExiste", EstadoPosible.Terminado, db))
        Finally
            db.Close()
        End Try
    End Sub

    ' A study just entered has every menu option pending: it has no last finished option yet.
    <Fact>
    Public Sub UnEstudioRecienCreadoNoTieneUltimoMenuTerminado()
        ' The study's MenuEstados rows are removed first, so ActualizarEstados starts from nothing
        ' and no finished option survives from a previous run.
        Bd.Ejecutar("DELETE FROM MenuEstados WHERE idEstudio = @p0", 199002)
        Dim dao As New Com.Alvozo.Core.Seguridad.Dao.SiteMapDao()
        dao.ActualizarEstados(1, 199002, "I", "00", "00")
        Assert.Null(dao.UltimoMenuTerminado(199002, 1))
    End Sub

End Class
