Imports Xunit
Imports Com.Alvozo.Core.MaquinaDeEstados

' Part 004: the state machine the steps of a study rest on.
Public Class CorePruebas

    <Fact>
    Public Sub ElEstadoDeUnPasoSeGuardaYSeCambiaSinTocarLosOtrosYUnPasoDesconocidoSeRechaza()
        Const maquina As String = "MetodologiaSistemaGestionDeRiesgos"
        ProcesadorMaquinaDeEstados.CargarMaquinaDeEstados()
        Bd.Ejecutar("DELETE FROM InstanciaMaquinaDeEstados WHERE idInstancia = @p0", 199001)
        Dim db = Bd.Nueva()
        Try
            Assert.Equal(EstadoPosible.Indefinido, ProcesadorMaquinaDeEstados.ObtenerEstadoInstancia(199001, maquina, "Segmento", db))
            ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(199001, maquina, "Segmento", EstadoPosible.EnProceso, db)
            ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(199001, maquina, "Segmento", EstadoPosible.Terminado, db)
            Assert.Equal(EstadoPosible.Terminado, ProcesadorMaquinaDeEstados.ObtenerEstadoInstancia(199001, maquina, "Segmento", db))
            Assert.Equal(EstadoPosible.Indefinido, ProcesadorMaquinaDeEstados.ObtenerEstadoInstancia(199001, maquina, "CategoriaRiesgo", db))
            Assert.Throws(Of ArgumentException)(Sub() ProcesadorMaquinaDeEstados.ActualizarEstadoInstancia(199001, maquina, "PasoQueNoExiste", EstadoPosible.Terminado, db))
        Finally
            db.Close()
        End Try
    End Sub

End Class
