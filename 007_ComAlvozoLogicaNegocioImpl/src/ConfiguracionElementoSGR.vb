' Applies the business rules for configuring the risk-management elements, standing between the
' pages and the data-access objects obtained from LocalizadorAccesoDatos. Query methods pass
' straight through to a DAO or to a shared Gestor instance. Save and delete methods first check
' for repeated values or existing references and raise an ExceptionLogicaNegocio through
' LanzarErrorNegocio when a rule fails. Only after the checks do they open a transaction on an
' IDataBase, hand it to the DAO, commit, roll back and rethrow on any exception, and close the
' connection in every case. The class keeps no fields, and each method looks up its DAO and
' database object on every call.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.LogicaNegocio.Configuracion
Imports Com.Alvozo.LogicaNegocioImpl.GestorConfiguracion
Imports Com.Alvozo.LogicaNegocioImpl.audGestorConfiguracion
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos

''' <summary>
''' Clase de Lógica de Negocio Implementada para la configuración de los elementos del SGR:
''' parámetros de probabilidad e impacto, amenazas, controles, objetivos de control, activos,
''' agentes, segmentos, categorías, escenarios, vulnerabilidades y sus relaciones.
''' </summary>
Public Class ConfiguracionElementoSGR
    Implements IConfiguracionElementoSGR

    ''' <summary>
    ''' Lanza la excepción de negocio con un solo error.
    ''' </summary>
    Private Shared Sub LanzarErrorNegocio(ByVal descripcion As String)
        ' Every rule check in the class ends here, with an exception carrying the single error
        ' added below. Because the method always throws, validation stops at the first broken
        ' rule, the caller never sees later ones, and code after a call to it runs only when the
        ' rule holds.
        Dim excepcion As New ExceptionLogicaNegocio
        Dim [error] As New ErrorLogicaNegocio
        [error].Descripcion = descripcion
        excepcion.agregarError([error])
        Throw excepcion
    End Sub

    ''' <summary>
    ''' True cuando dos filas de la tabla tienen el mismo valor en la columna.
    ''' </summary>
    Private Shared Function HayValorRepetido(ByVal tabla As DataTable, ByVal columna As String) As Boolean
        ' Values are compared as trimmed upper-case text, so " alta" and "ALTA" count as repeated.
        ' The method returns True at the first repeat, and an empty table, or one where every
        ' value is distinct, gives False. Each value is searched in the list of earlier ones, so
        ' the work grows with the square of the row count.
        Dim valores As New List(Of String)
        For Each fila As DataRow In tabla.Rows
            ' Rows marked deleted are left out because their current values cannot be read and
            ' they are about to leave the table; DBNull cells are skipped, so two blank cells
            ' never count as a repeat.
            If fila.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(fila(columna)) Then
                Dim valor As String = CStr(fila(columna)).Trim().ToUpper()
                If valores.Contains(valor) Then
                    Return True
                End If
                valores.Add(valor)
            End If
        Next
        Return False
    End Function

#Region "Configuracion de parametros de probabilidad e impacto"

    ''' <summary>
    ''' Ranges are filtered by both company and impact type, so the same company gets a separate
    ''' list for each impact type.
    ''' </summary>
    Public Function ConsultarRangos(ByVal IdEmpresa As Integer, ByVal idTipoImpacto As Integer) As DataSet Implements IConfiguracionElementoSGR.ConsultarRangos
        Dim dao As IDaoRangoPerdida = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRangoPerdida)
        Return dao.ConsultarRangoPerdidasPoridEmpresaAndidTipoImpacto(IdEmpresa, idTipoImpacto)
    End Function

    ''' <summary>
    ''' El valor inicial del rango es menor que el final.
    ''' </summary>
    Public Sub GuardarRango(ByVal rango As DsRangoPerdida) Implements IConfiguracionElementoSGR.GuardarRango
        Dim dao As IDaoRangoPerdida = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRangoPerdida)
        ' Only the first row of TblRangoPerdida is checked; the whole dataset still reaches the
        ' DAO below.
        Dim fila As DsRangoPerdida.TblRangoPerdidaRow = rango.TblRangoPerdida(0)
        ' only the monetary type (1) has values; the page hides them for the others
        If fila.idTipoImpacto = 1 AndAlso fila.valorInicial >= fila.valorFinal Then
            ' Equal bounds also fail: valorInicial 100 and valorFinal 100 give 100 >= 100, so the
            ' error is raised with both numbers formatted into the message. A row whose impact
            ' type is not 1 passes with the same values.
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorValInicialMayorqValFinal, fila.valorInicial, fila.valorFinal))
        End If
        ' The rule above runs before any connection is opened, so a broken rule leaves the
        ' database untouched. From here on, BeginTran, the DAO call and CommitTran form one unit:
        ' any exception rolls the work back and is rethrown to the caller, and Finally closes the
        ' connection whether or not the commit happened. Every save and delete below repeats this
        ' pattern.
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.GuardarRangoPerdida(rango, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function CargarRango(ByVal IdRango As Integer) As DsRangoPerdida Implements IConfiguracionElementoSGR.CargarRango
        ' Loading a single range goes through the shared GestorRangoPerdida instance, while the
        ' other range methods use the DAO directly.
        Return GestorRangoPerdida.getInstance.CargarRango(IdRango)
    End Function

    ''' <summary>
    ''' No se elimina un rango que ya usa alguna amenaza de un estudio.
    ''' </summary>
    Public Sub EliminarRango(ByVal IdRango As Integer) Implements IConfiguracionElementoSGR.EliminarRango
        Dim dao As IDaoRangoPerdida = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRangoPerdida)
        ' A count above zero means at least one study amenaza points at this range; the delete is
        ' refused before a transaction opens, and the message carries the range id.
        If dao.ContarRangoPerdidaEnEstudioAmenaza(IdRango) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorEliminacionRango, IdRango))
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarRangoPerdida(IdRango, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function ConsultarFrecuenciaAmenaza(ByVal IdEmpresa As Integer) As DataSet Implements IConfiguracionElementoSGR.ConsultarFrecuenciaAmenaza
        Dim dao As IDaoFrecuenciaAmenaza = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFrecuenciaAmenaza)
        Return dao.ConsultarFrecuenciaAmenazaPoridEmpresa(IdEmpresa)
    End Function

    Public Function CargarFrecuenciaAmenaza(ByVal IdFrecuencia As Integer) As DsFrecuenciaOcurrencia Implements IConfiguracionElementoSGR.CargarFrecuenciaAmenaza
        Dim dao As IDaoFrecuenciaAmenaza = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFrecuenciaAmenaza)
        ' Looks up by the frequency's own id, with no company filter, unlike
        ' ConsultarFrecuenciaAmenaza.
        Return dao.ConsultarFrecuenciaAmenazaPoridFrecuencia(IdFrecuencia)
    End Function

    ''' <summary>
    ''' La frecuencia no se repite dentro de la empresa.
    ''' </summary>
    Public Sub GuardarFrecuenciaAmenaza(ByVal frecuenciaA As DsFrecuenciaOcurrencia) Implements IConfiguracionElementoSGR.GuardarFrecuenciaAmenaza
        Dim dao As IDaoFrecuenciaAmenaza = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFrecuenciaAmenaza)
        Dim fila As DsFrecuenciaOcurrencia.TblFrecuenciaOcurrenciaEmpresaRow = frecuenciaA.TblFrecuenciaOcurrenciaEmpresa(0)
        ' Looks for an existing frequency with the same company and value. Only the first row
        ' returned is compared: when its idFrecuencia equals the one being saved, the match is the
        ' row itself (an edit that keeps its value) and is allowed. For example, editing id 4
        ' while its value is stored on id 4 passes, but saving a row whose value is already stored
        ' on id 9 fails because 9 differs from the row's id.
        Dim ds As DsFrecuenciaOcurrencia = dao.ConsultarFrecuenciaAmenazaPoridEmpresaAndFrecuencia(fila.idEmpresa, fila.Frecuencia)
        If ds.TblFrecuenciaOcurrenciaEmpresa.Count > 0 AndAlso ds.TblFrecuenciaOcurrenciaEmpresa(0).idFrecuencia <> fila.idFrecuencia Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorFrecuenciaRepetida, fila.Frecuencia))
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.GuardarFrecuenciaAmenaza(frecuenciaA, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function ConsultarFactorI(ByVal IdEmpresa As Integer) As DataSet Implements IConfiguracionElementoSGR.ConsultarFactorI
        Dim dao As IDaoFactorI = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFactorI)
        Return dao.ConsultarFactorImpactadoPoridEmpresa(IdEmpresa)
    End Function

    ''' <summary>
    ''' La descripción del factor impactado no se repite dentro de la empresa.
    ''' </summary>
    Public Sub GuardarFactorI(ByVal factorI As DsFactorImpactado) Implements IConfiguracionElementoSGR.GuardarFactorI
        Dim dao As IDaoFactorI = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFactorI)
        Dim fila As DsFactorImpactado.TblFactorImpactadoRow = factorI.TblFactorImpactado(0)
        ' Same rule as for frequencies, applied to the factor description within the company; how
        ' case and spaces are matched depends on the DAO query.
        Dim ds As DsFactorImpactado = dao.ConsultarFactorImpactadoPoridEmpresaAnddescripcionFactor(fila.idEmpresa, fila.descripcionFactor)
        If ds.TblFactorImpactado.Count > 0 AndAlso ds.TblFactorImpactado(0).idFactorImpactado <> fila.idFactorImpactado Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorFactorImpactadoRepetido, fila.descripcionFactor))
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.GuardarFactorImpactado(factorI, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function CargarFactorI(ByVal IdFactorI As Integer) As DsFactorImpactado Implements IConfiguracionElementoSGR.CargarFactorI
        Dim dao As IDaoFactorI = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFactorI)
        Return dao.ConsultarFactorImpactadoPoridFactorImpactado(IdFactorI)
    End Function

    ''' <summary>
    ''' No se elimina un factor impactado que ya usa alguna amenaza de un estudio.
    ''' </summary>
    Public Sub EliminarFactorI(ByVal IdFactorI As Integer) Implements IConfiguracionElementoSGR.EliminarFactorI
        Dim dao As IDaoFactorI = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFactorI)
        ' Refused when any study amenaza uses the factor; the message receives the factor id, and
        ' nothing is written.
        If dao.ContarFactorImpactadoEnEstudioAmenaza(IdFactorI) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.FactorRelacionadoConAmenaza, IdFactorI))
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarFactorImpactado(IdFactorI, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function ConsultarRiesgoInherentePorValorImpactoAndValorProbabilidad(ByVal idEmpresa As Integer, ByVal valorProbabilidad As Integer, ByVal valorImpacto As Integer) As DsRiesgoInherente Implements IConfiguracionElementoSGR.ConsultarRiesgoInherentePorValorImpactoAndValorProbabilidad
        Dim dao As IDaoRiesgoInherente = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRiesgoInherente)
        ' The probability and impact values are passed to the DAO in the same order the caller
        ' gives them, after the company.
        Return dao.ConsultarRiesgoInherentePoridEmpresaAndValorProbabilidadAndValorImpacto(idEmpresa, valorProbabilidad, valorImpacto)
    End Function

    Public Function ConsultarRiesgoInherente(ByVal idEmpresa As Integer) As DsRiesgoInherente Implements IConfiguracionElementoSGR.ConsultarRiesgoInherente
        Dim dao As IDaoRiesgoInherente = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRiesgoInherente)
        Return dao.ConsultarRiesgoInherentePoridEmpresa(idEmpresa)
    End Function

    ''' <summary>
    ''' Saves with no rule check: whatever the dataset holds goes to the DAO inside one transaction.
    ''' </summary>
    Public Sub GuardarParametrizacionRiesgoInherente(ByVal dsRiesgo As DsRiesgoInherente) Implements IConfiguracionElementoSGR.GuardarParametrizacionRiesgoInherente
        Dim dao As IDaoRiesgoInherente = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRiesgoInherente)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.GuardarRiesgoInherente(dsRiesgo, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function ConsultarProbabilidad(ByVal idEmpresa As Integer) As DsProbabilidad Implements IConfiguracionElementoSGR.ConsultarProbabilidad
        Dim dao As IDaoProbabilidad = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProbabilidad)
        Return dao.ConsultarProbabilidadPoridEmpresa(idEmpresa)
    End Function

    Public Function ConsultarImpacto(ByVal idEmpresa As Integer) As DsImpacto Implements IConfiguracionElementoSGR.ConsultarImpacto
        Dim dao As IDaoImpacto = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoImpacto)
        Return dao.ConsultarImpacto(idEmpresa)
    End Function

    Public Function ConsultarImpactoDescendiente(ByVal idEmpresa As Integer) As DsImpacto Implements IConfiguracionElementoSGR.ConsultarImpactoDescendiente
        Dim dao As IDaoImpacto = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoImpacto)
        Return dao.ConsultarImpactoDescendiente(idEmpresa)
    End Function

    ''' <summary>
    ''' Los textos de la escala de probabilidad, y los de la de impacto, no se repiten. Las dos
    ''' escalas se guardan en la misma transacción.
    ''' </summary>
    Public Sub GuardarParametrizacionProbImpacto(ByVal dsProbabilidad As DsProbabilidad, ByVal dsImpacto As DsImpacto) Implements IConfiguracionElementoSGR.GuardarParametrizacionProbImpacto
        ' Probability texts are checked before impact texts, so when both scales repeat a text,
        ' only the probability error is reported. A repeated text in either scale stops the save
        ' before a connection is opened.
        If HayValorRepetido(dsProbabilidad.tblProbabilidad, dsProbabilidad.tblProbabilidad.textoColumn.ColumnName) Then
            LanzarErrorNegocio(My.Resources.DescripcionErrores.ErrorProbabilidadRepetida)
        End If
        If HayValorRepetido(dsImpacto.TblImpacto, dsImpacto.TblImpacto.textoColumn.ColumnName) Then
            LanzarErrorNegocio(My.Resources.DescripcionErrores.ErrorImpactoRepetido)
        End If
        Dim daoProbabilidad As IDaoProbabilidad = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProbabilidad)
        Dim daoImpacto As IDaoImpacto = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoImpacto)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        ' Both DAOs receive the same db object, so probability and impact are committed or rolled
        ' back together; a failure while saving impact also undoes the probability save.
        Try
            db.BeginTran()
            daoProbabilidad.GuardarProbabilidad(dsProbabilidad, db)
            daoImpacto.GuardarImpacto(dsImpacto, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Takes no company, unlike the other scale queries in this region.
    ''' </summary>
    Public Function ConsultarNivelesRiesgo() As DsCriticidad Implements IConfiguracionElementoSGR.ConsultarNivelesRiesgo
        Dim dao As IDaoCriticidad = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCriticidad)
        Return dao.ConsultarNivelesRiesgo()
    End Function

#End Region

#Region "Amenazas"

    Public Function ConsultarAmenazas(ByVal IdEmpresa As Integer) As DsAmenaza Implements IConfiguracionElementoSGR.ConsultarAmenazas
        Dim dao As IDaoAmenaza = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAmenaza)
        Return dao.ConsultarAmenazaPoridEmpresa(IdEmpresa)
    End Function

    ''' <summary>
    ''' No se elimina una amenaza que ya usa algún estudio, que está relacionada con una categoría o
    ''' que tiene controles. Antes de borrarla se deja el usuario que la elimina.
    ''' </summary>
    Public Sub EliminarAmenaza(ByVal IdAmenaza As Integer, ByVal idUsuario As Integer) Implements IConfiguracionElementoSGR.EliminarAmenaza
        Dim dao As IDaoAmenaza = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAmenaza)
        ' The three reference checks run in this order and stop at the first that fails: use in a
        ' study, a link to a category through RiesgoAmenaza, then linked controls. An amenaza that
        ' is both in a study and linked to controls therefore reports only the study error.
        If dao.ContarAmenazaEnEstudioAmenaza(IdAmenaza) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.AmenazaExistenteEnEstudioAmenaza, IdAmenaza))
        End If
        If dao.ContarAmenazaEnRiesgoAmenaza(IdAmenaza) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.AmenazaExistenteEnRiesgoAmenaza, IdAmenaza))
        End If
        If dao.ContarAmenazaEnAmenazaControl(IdAmenaza) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.AmenazaTieneControl, IdAmenaza))
        End If
        ' The deleting user is recorded by a DAO call that does not receive the db object and runs
        ' before BeginTran, so it is outside the delete transaction; a rollback of the delete does
        ' not undo it.
        dao.ActualizarUsuarioParaEliminacionDeAmenaza(IdAmenaza, idUsuario)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarAmenaza(IdAmenaza, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function BuscarAmenazaPorIdentificador(ByVal idAmenaza As Integer, ByVal idEmpresa As Integer) As DsAmenaza Implements IConfiguracionElementoSGR.BuscarAmenazaPorIdentificador
        Dim dao As IDaoAmenaza = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAmenaza)
        ' Filters by both amenaza id and company, so an id from another company returns an empty
        ' dataset rather than that amenaza.
        Return dao.ConsultarAmenazaPoridAmenazaAndidEmpresa(idAmenaza, idEmpresa)
    End Function

    Public Function BuscarAmenazaPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String) As DsAmenaza Implements IConfiguracionElementoSGR.BuscarAmenazaPorDescripcion
        Dim dao As IDaoAmenaza = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAmenaza)
        Return dao.ConsultarAmenazaPoridEmpresaAnddescripcionAmenaza(idEmpresa, descripcion)
    End Function

    Public Function CargarAmenaza(ByVal idAmenaza As Integer) As DsAmenaza Implements IConfiguracionElementoSGR.CargarAmenaza
        Dim dao As IDaoAmenaza = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAmenaza)
        ' Loads by id alone, with no company filter.
        Return dao.ConsultarAmenazaPoridAmenaza(idAmenaza)
    End Function

    ''' <summary>
    ''' La descripción de la amenaza, y su código cuando lo tiene, no se repiten en la empresa.
    ''' </summary>
    Public Sub GuardarAmenaza(ByVal amenaza As DsAmenaza) Implements IConfiguracionElementoSGR.GuardarAmenaza
        Dim dao As IDaoAmenaza = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAmenaza)
        Dim fila As DsAmenaza.TblAmenazaRow = amenaza.TblAmenaza(0)
        ' The description is checked first, then the code, so when both repeat only the
        ' description error is reported. The first row found is allowed when its idAmenaza equals
        ' the one being saved, which lets an edit keep its own description.
        Dim ds As DsAmenaza = dao.ConsultarAmenazaPoridEmpresaAnddescripcionAmenaza(fila.idEmpresa, fila.descripcionAmenaza)
        If ds.TblAmenaza.Count > 0 AndAlso ds.TblAmenaza(0).idAmenaza <> fila.idAmenaza Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.AmenazaExistePorConsultarAmenazaPoridEmpresaAnddescripcionAmenaza, fila.descripcionAmenaza))
        End If
        ' A null or empty code is never checked, so any number of amenazas may be saved without a
        ' code.
        If Not fila.IscodigoNull AndAlso fila.codigo <> "" Then
            ds = dao.ConsultarAmenazaPoridEmpresaAndCodigo(fila.idEmpresa, fila.codigo)
            If ds.TblAmenaza.Count > 0 AndAlso ds.TblAmenaza(0).idAmenaza <> fila.idAmenaza Then
                LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.AmenazaExistePorConsultarAmenazaPoridEmpresaAndCodigo, fila.codigo))
            End If
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.GuardarAmenaza(amenaza, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

#End Region

#Region "Controles"

    Public Function ConsultarControles(ByVal IdControl As Integer) As DsControl Implements IConfiguracionElementoSGR.ConsultarControles
        Dim dao As IDaoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoControl)
        ' Runs the same DAO query as ConsultarControlPorIdControl, so both return the control with
        ' the given id.
        Return dao.ConsultarControlPoridControl(IdControl)
    End Function

    Public Function ConsultarControlPorIdControl(ByVal idControl As Integer) As DsControl Implements IConfiguracionElementoSGR.ConsultarControlPorIdControl
        Dim dao As IDaoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoControl)
        Return dao.ConsultarControlPoridControl(idControl)
    End Function

    Public Function ConsultarControlesPorEmpresa(ByVal IdEmpresa As Integer) As DsControl Implements IConfiguracionElementoSGR.ConsultarControlesPorEmpresa
        Dim dao As IDaoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoControl)
        Return dao.ConsultarControlPoridEmpresa(IdEmpresa)
    End Function

    Public Function BuscarControlPorIdentificador(ByVal idControl As Integer, ByVal idEmpresa As Integer) As DsControl Implements IConfiguracionElementoSGR.BuscarControlPorIdentificador
        Dim dao As IDaoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoControl)
        ' Filters by control id and company together, so an id from another company gives no rows.
        Return dao.ConsultarControlPoridControlAndidEmpresa(idControl, idEmpresa)
    End Function

    Public Function BuscarControlPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcionControl As String) As DsControl Implements IConfiguracionElementoSGR.BuscarControlPorDescripcion
        Dim dao As IDaoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoControl)
        Return dao.ConsultarControlPoridEmpresaAnddescripcionControl(idEmpresa, descripcionControl)
    End Function

    ''' <summary>
    ''' La descripción del control, y su código cuando lo tiene, no se repiten en la empresa.
    ''' Retorna el identificador del control.
    ''' </summary>
    Public Function GuardarControl(ByVal control As DsControl) As Object Implements IConfiguracionElementoSGR.GuardarControl
        Dim dao As IDaoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoControl)
        Dim fila As DsControl.TblControlRow = control.TblControl(0)
        ' Same two-step uniqueness check as for amenazas: description within the company first,
        ' then the code only when it is present, each allowing a match on the row's own idControl.
        Dim ds As DsControl = dao.ConsultarControlPoridEmpresaAnddescripcionControl(fila.idEmpresa, fila.descripcionControl)
        If ds.TblControl.Count > 0 AndAlso ds.TblControl(0).idControl <> fila.idControl Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorControlRepetido, fila.descripcionControl))
        End If
        If Not fila.IscodigoNull AndAlso fila.codigo <> "" Then
            ds = dao.ConsultarControlPoridEmpresaAndCodigo(fila.idEmpresa, fila.codigo)
            If ds.TblControl.Count > 0 AndAlso ds.TblControl(0).idControl <> fila.idControl Then
                LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorCodigoControlRepetido, fila.codigo))
            End If
        End If
        ' Declared before the Try so it can be returned after Finally; it holds the DAO's value
        ' only when the commit succeeded, because any failure leaves the method with the exception
        ' instead.
        Dim idControl As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            ' The DAO returns the control's id, which the caller receives boxed as Object after
            ' the commit.
            idControl = dao.GuardarControl(control, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
        Return idControl
    End Function

    ''' <summary>
    ''' No se elimina un control que ya usa algún estudio. Antes de borrarlo se deja el usuario
    ''' que lo elimina.
    ''' </summary>
    Public Sub EliminarControl(ByVal idControl As Integer, ByVal idUsuario As Integer) Implements IConfiguracionElementoSGR.EliminarControl
        Dim dao As IDaoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoControl)
        ' Only use in a study's amenaza controls is counted here; when it is above zero the delete
        ' is refused with the control id in the message.
        If dao.ContarControlEnEstudioAmenazaControl(idControl) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.EstudioTieneControl, idControl))
        End If
        ' As with amenazas, the deleting user is recorded before and outside the transaction,
        ' without the db object.
        dao.ActualizarUsuarioParaEliminacionDeControl(idControl, idUsuario)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarControl(idControl, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function ConsultarRelacionAmenazaControl(ByVal idAmenaza As Integer) As DsAmenazaControl Implements IConfiguracionElementoSGR.ConsultarRelacionAmenazaControl
        Dim dao As IDaoAmenazaControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAmenazaControl)
        Return dao.ConsultarAmenazaControlPoridAmenaza(idAmenaza)
    End Function

    ''' <summary>
    ''' Removes the link with no rule check; the DAO call runs inside its own transaction.
    ''' </summary>
    Public Sub EliminarRelacionAmenazaControl(ByVal idAmenazaControl As Integer) Implements IConfiguracionElementoSGR.EliminarRelacionAmenazaControl
        Dim dao As IDaoAmenazaControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAmenazaControl)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarAmenazaControl(idAmenazaControl, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Una amenaza y un control se relacionan una sola vez.
    ''' </summary>
    Public Sub EstablecerRelacionAmenazaControl(ByVal amenazaControl As DsAmenazaControl) Implements IConfiguracionElementoSGR.EstablecerRelacionAmenazaControl
        Dim dao As IDaoAmenazaControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAmenazaControl)
        Dim fila As DsAmenazaControl.TblAmenazaControlRow = amenazaControl.TblAmenazaControl(0)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            ' Unlike the other relation methods, the existence check runs inside the transaction
            ' with the same db. When the amenaza-control pair already exists, LanzarErrorNegocio
            ' throws inside Try, so the Catch rolls back the still-empty transaction and rethrows
            ' the business exception, and Finally closes the connection.
            If dao.ConsultarAmenazaControlPoridAmenazaAndidControlConDb(fila.idAmenaza, fila.idControl, db).TblAmenazaControl.Count > 0 Then
                LanzarErrorNegocio(My.Resources.DescripcionErrores.RelacionYaExiste)
            End If
            ' Reached only when no row links this amenaza id with this control id, so each pair is
            ' stored once.
            dao.GuardarAmenazaControl(amenazaControl, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

#End Region

#Region "Objetivos Control"

    Public Function ConsultarObjetivosControlPorEmpresa(ByVal IdEmpresa As Integer) As DsObjetivoControl Implements IConfiguracionElementoSGR.ConsultarObjetivosControlPorEmpresa
        Dim dao As IDaoObjetivoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoObjetivoControl)
        Return dao.ConsultarObjetivoControlPoridEmpresa(IdEmpresa)
    End Function

    Public Function ConsultarClaseControl(ByVal idEmpresa As Integer) As DsClaseControl Implements IConfiguracionElementoSGR.ConsultarClaseControl
        Dim dao As IDaoClaseControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoClaseControl)
        ' Control classes are kept per company, while ConsultarTipoControl below takes no company.
        Return dao.ConsultarClaseControlPoridEmpresa(idEmpresa)
    End Function

    Public Function ConsultarEfectividad(ByVal idEmpresa As Integer) As DsEfectividadControl Implements IConfiguracionElementoSGR.ConsultarEfectividad
        ' Effectiveness is read through the shared GestorEfectividadControl instance rather than a
        ' DAO.
        Return GestorEfectividadControl.getInstance.ConsultarEfectividadControl(idEmpresa)
    End Function

    Public Function ConsultarTipoControl() As DsTipoControl Implements IConfiguracionElementoSGR.ConsultarTipoControl
        Dim dao As IDaoTipoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoTipoControl)
        Return dao.ConsultarTipoControl()
    End Function

    Public Function BuscarObjetivoControlPorIdentificador(ByVal idObjetivo As Integer) As DsObjetivoControl Implements IConfiguracionElementoSGR.BuscarObjetivoControlPorIdentificador
        Dim dao As IDaoObjetivoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoObjetivoControl)
        ' Looks up by the objective's id alone, with no company filter.
        Return dao.ConsultarObjetivoControlPoridObjetivo(idObjetivo)
    End Function

    ''' <summary>
    ''' Quien llama pasa el identificador de la empresa en el primer argumento.
    ''' </summary>
    Public Function BuscarObjetivoControlPorDescripcion(ByVal idObjetivo As Integer, ByVal descripcionObjetivo As String) As DsObjetivoControl Implements IConfiguracionElementoSGR.BuscarObjetivoControlPorDescripcion
        Dim dao As IDaoObjetivoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoObjetivoControl)
        Return dao.ConsultarObjetivoControlPoridEmpresaAnddescripcionObjetivo(idObjetivo, descripcionObjetivo)
    End Function

    ''' <summary>
    ''' La descripción del objetivo, y su código cuando lo tiene, no se repiten en la empresa.
    ''' Retorna el identificador del objetivo.
    ''' </summary>
    Public Function GuardarObjetivoControl(ByVal objetivo As DsObjetivoControl) As Object Implements IConfiguracionElementoSGR.GuardarObjetivoControl
        Dim dao As IDaoObjetivoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoObjetivoControl)
        Dim fila As DsObjetivoControl.TblObjetivoControlRow = objetivo.TblObjetivoControl(0)
        ' Same rule as for controls: the description within the company, then a non-empty code,
        ' each allowing a match on the row's own idObjetivo. Only the first row of
        ' TblObjetivoControl is checked.
        Dim ds As DsObjetivoControl = dao.ConsultarObjetivoControlPoridEmpresaAnddescripcionObjetivo(fila.idEmpresa, fila.descripcionObjetivo)
        If ds.TblObjetivoControl.Count > 0 AndAlso ds.TblObjetivoControl(0).idObjetivo <> fila.idObjetivo Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorObjetivoControlRepetido, fila.descripcionObjetivo))
        End If
        If Not fila.IscodigoNull AndAlso fila.codigo <> "" Then
            ds = dao.ConsultarObjetivoControlPoridEmpresaAndCodigo(fila.idEmpresa, fila.codigo)
            If ds.TblObjetivoControl.Count > 0 AndAlso ds.TblObjetivoControl(0).idObjetivo <> fila.idObjetivo Then
                LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorCodigoObjetivoControlRepetido, fila.codigo))
            End If
        End If
        Dim idObjetivo As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            ' The DAO returns the objective's id; it is returned to the caller only after a
            ' successful commit.
            idObjetivo = dao.GuardarObjetivoControl(objetivo, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
        Return idObjetivo
    End Function

    ''' <summary>
    ''' No se elimina un objetivo relacionado con algún escenario. Antes de borrarlo se deja el
    ''' usuario que lo elimina.
    ''' </summary>
    Public Sub EliminarObjetivoControl(ByVal IdObjetivo As Integer, ByVal idUsuario As Integer) Implements IConfiguracionElementoSGR.EliminarObjetivoControl
        Dim dao As IDaoObjetivoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoObjetivoControl)
        ' Only links to escenarios block the delete; the message carries the objective id.
        If dao.ContarObjetivoControlEnEscenarioObjetivo(IdObjetivo) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.RelacionEscenarioObjetivoControl, IdObjetivo))
        End If
        ' The deleting user is recorded before BeginTran, without the db object, so it is not
        ' undone if the delete is rolled back.
        dao.ActualizarUsuarioParaEliminacionDeObjetivo(IdObjetivo, idUsuario)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarObjetivoControl(IdObjetivo, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Dentro de cada escala no se repiten los valores, ni los textos de la efectividad. Las dos
    ''' escalas se guardan en la misma transacción.
    ''' </summary>
    Public Sub GuardarParametrizacionControles(ByVal dsClase As DsClaseControl, ByVal dsEfectividad As DsEfectividadControl) Implements IConfiguracionElementoSGR.GuardarParametrizacionControles
        ' Three checks run in order: class values, effectiveness values, then effectiveness texts;
        ' class texts are not compared. For example, two efectividad rows with valorEfectividad 3
        ' fail at the second check even when their texts differ.
        If HayValorRepetido(dsClase.TblClaseControl, dsClase.TblClaseControl.valorClaseColumn.ColumnName) Then
            LanzarErrorNegocio(My.Resources.DescripcionErrores.ErrorValorClaseControlRepetido)
        End If
        If HayValorRepetido(dsEfectividad.TblEfectividadControl, dsEfectividad.TblEfectividadControl.valorEfectividadColumn.ColumnName) Then
            LanzarErrorNegocio(My.Resources.DescripcionErrores.ErrorValorEfectividadControlRepetido)
        End If
        If HayValorRepetido(dsEfectividad.TblEfectividadControl, dsEfectividad.TblEfectividadControl.textoColumn.ColumnName) Then
            LanzarErrorNegocio(My.Resources.DescripcionErrores.ErrorTextoEfectividadControlRepetido)
        End If
        Dim daoClase As IDaoClaseControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoClaseControl)
        Dim daoEfectividad As IDaoEfectividadControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEfectividadControl)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            ' Class and effectiveness share one transaction, so an error while saving
            ' effectiveness also undoes the class save.
            db.BeginTran()
            daoClase.GuardarClaseControl(dsClase, db)
            daoEfectividad.GuardarEfectividadControl(dsEfectividad, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function ConsultarFrecuenciaAplicacionControlPorEmpresaParaConfiguracion(ByVal idEmpresa As Integer) As DsFrecuenciaAplicacionControl Implements IConfiguracionElementoSGR.ConsultarFrecuenciaAplicacionControlPorEmpresaParaConfiguracion
        Dim dao As IDaoFrecuenciaAplicacionControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoFrecuenciaAplicacionControl)
        ' Returns the application frequencies of the company for the configuration page.
        Return dao.ConsultarFrecuenciaAplicacionControlPorEmpresaConfiguracion(idEmpresa)
    End Function

#End Region

#Region "Activos Impactados"

    Public Function ConsultarActivos(ByVal idEmpresa As Integer) As DsActivoImpactado Implements IConfiguracionElementoSGR.ConsultarActivos
        Dim dao As IDaoActivoImpactado = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoActivoImpactado)
        Return dao.ConsultarActivoImpactadoPoridEmpresa(idEmpresa)
    End Function

    ''' <summary>
    ''' No se elimina un activo que ya impacta alguna amenaza de un estudio.
    ''' </summary>
    Public Sub EliminarActivo(ByVal idActivo As Integer) Implements IConfiguracionElementoSGR.EliminarActivo
        Dim dao As IDaoActivoImpactado = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoActivoImpactado)
        ' Refused when the activo is linked to any study amenaza; the message carries the activo
        ' id.
        If dao.ContarActivoImpactadoEnEstudioAmenazaActivo(idActivo) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ActivoImpactadoExistenteEnAmenazaImpactaActivo, idActivo))
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarActivoImpactado(idActivo, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function BuscarActivoPorIdentificador(ByVal idActivo As Integer, ByVal idEmpresa As Integer) As DsActivoImpactado Implements IConfiguracionElementoSGR.BuscarActivoPorIdentificador
        Dim dao As IDaoActivoImpactado = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoActivoImpactado)
        ' Filters by activo id and company together, so an id from another company yields no rows.
        Return dao.ConsultarActivoImpactadoPoridActivoAndidEmpresa(idActivo, idEmpresa)
    End Function

    Public Function BuscarActivoPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String) As DsActivoImpactado Implements IConfiguracionElementoSGR.BuscarActivoPorDescripcion
        Dim dao As IDaoActivoImpactado = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoActivoImpactado)
        Return dao.ConsultarActivoImpactadoPoridEmpresaAnddescripcionActivo(idEmpresa, descripcion)
    End Function

    Public Function CargarActivo(ByVal idActivo As Integer) As DsActivoImpactado Implements IConfiguracionElementoSGR.CargarActivo
        Dim dao As IDaoActivoImpactado = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoActivoImpactado)
        Return dao.ConsultarActivoImpactadoPoridActivo(idActivo)
    End Function

    ''' <summary>
    ''' La descripción del activo no se repite dentro de la empresa.
    ''' </summary>
    Public Sub GuardarActivo(ByVal activo As DsActivoImpactado) Implements IConfiguracionElementoSGR.GuardarActivo
        Dim dao As IDaoActivoImpactado = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoActivoImpactado)
        Dim fila As DsActivoImpactado.TblActivoImpactadoRow = activo.TblActivoImpactado(0)
        ' Only the description is checked for activos; there is no code check. The first row found
        ' is accepted when it is the row being saved.
        Dim ds As DsActivoImpactado = dao.ConsultarActivoImpactadoPoridEmpresaAnddescripcionActivo(fila.idEmpresa, fila.descripcionActivo)
        If ds.TblActivoImpactado.Count > 0 AndAlso ds.TblActivoImpactado(0).idActivo <> fila.idActivo Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ActivoImpactadoExistePorConsultarActivoImpactadoPoridEmpresaAnddescripcionActivo, fila.descripcionActivo))
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.GuardarActivoImpactado(activo, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

#End Region

#Region "Agentes generadores"

    Public Function ConsultarAgentes(ByVal idEmpresa As Integer) As DsAgenteGenerador Implements IConfiguracionElementoSGR.ConsultarAgentes
        Dim dao As IDaoAgenteGenerador = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAgenteGenerador)
        Return dao.ConsultarAgenteGeneradorPoridEmpresa(idEmpresa)
    End Function

    ''' <summary>
    ''' No se elimina un agente que tiene segmentos o que ya usa alguna amenaza de un estudio.
    ''' </summary>
    Public Sub EliminarAgente(ByVal idAgente As Integer) Implements IConfiguracionElementoSGR.EliminarAgente
        Dim dao As IDaoAgenteGenerador = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAgenteGenerador)
        ' The segment check goes through GestorSegmento and runs before the study check, so an
        ' agent that has segments reports the segment error even when it is also used in a study.
        ' Any returned segment row blocks the delete.
        If GestorSegmento.getInstance.ConsultarSegmentoPoridAgente(idAgente).TblSegmento.Count > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.AgenteGeneradorExistenteEnSegmento, idAgente))
        End If
        If dao.ContarAgenteGeneradorEnEstudioAmenazaAgente(idAgente) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.AgenteGeneradorExistenteEnEstudioAmenazaAgente, idAgente))
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarAgenteGenerador(idAgente, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function BuscarAgentePorIdentificador(ByVal idAgente As Integer, ByVal idEmpresa As Integer) As DsAgenteGenerador Implements IConfiguracionElementoSGR.BuscarAgentePorIdentificador
        Dim dao As IDaoAgenteGenerador = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAgenteGenerador)
        Return dao.ConsultarAgenteGeneradorPoridAgenteAndidEmpresa(idAgente, idEmpresa)
    End Function

    Public Function BuscarAgentePorNombre(ByVal idEmpresa As Integer, ByVal descripcion As String) As DsAgenteGenerador Implements IConfiguracionElementoSGR.BuscarAgentePorNombre
        Dim dao As IDaoAgenteGenerador = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAgenteGenerador)
        ' The descripcion argument is matched against the agent's name.
        Return dao.ConsultarAgenteGeneradorPoridEmpresaAndnombreAgente(idEmpresa, descripcion)
    End Function

    Public Function CargarAgente(ByVal idAgente As Integer) As DsAgenteGenerador Implements IConfiguracionElementoSGR.CargarAgente
        Dim dao As IDaoAgenteGenerador = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAgenteGenerador)
        Return dao.ConsultarAgenteGeneradorPoridAgente(idAgente)
    End Function

    ''' <summary>
    ''' El nombre del agente, y su código cuando lo tiene, no se repiten en la empresa. Retorna el
    ''' identificador del agente.
    ''' </summary>
    Public Function GuardarAgente(ByVal agente As DsAgenteGenerador) As Object Implements IConfiguracionElementoSGR.GuardarAgente
        Dim dao As IDaoAgenteGenerador = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAgenteGenerador)
        Dim fila As DsAgenteGenerador.TblAgenteGeneradorRow = agente.TblAgenteGenerador(0)
        ' Uniqueness is by nombreAgente within the company, followed by the code when it is
        ' present, each allowing a match on the row's own idAgente.
        Dim ds As DsAgenteGenerador = dao.ConsultarAgenteGeneradorPoridEmpresaAndnombreAgente(fila.idEmpresa, fila.nombreAgente)
        If ds.TblAgenteGenerador.Count > 0 AndAlso ds.TblAgenteGenerador(0).idAgente <> fila.idAgente Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorAgenteRepetido, fila.nombreAgente))
        End If
        If Not fila.IscodigoNull AndAlso fila.codigo <> "" Then
            ds = dao.ConsultarAgenteGeneradorPoridEmpresaAndCodigo(fila.idEmpresa, fila.codigo)
            If ds.TblAgenteGenerador.Count > 0 AndAlso ds.TblAgenteGenerador(0).idAgente <> fila.idAgente Then
                LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ErrorCodigoAgenteRepetido, fila.codigo))
            End If
        End If
        Dim idAgente As Integer
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            ' The DAO returns the agent's id, which the method hands back boxed as Object after
            ' the commit.
            idAgente = dao.GuardarAgenteGenerador(agente, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
        Return idAgente
    End Function

    Public Function CargarNombreAgentePorIdSegmento(ByVal IdSegmento As Integer) As DsAgenteGenerador Implements IConfiguracionElementoSGR.CargarNombreAgentePorIdSegmento
        Dim dao As IDaoAgenteGenerador = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAgenteGenerador)
        ' Returns the agent that owns the given segment.
        Return dao.ConsultarAgenteGeneradorPoridSegmento(IdSegmento)
    End Function

#End Region

#Region "Segmentos"

    Public Function ConsultarSegmentos(ByVal idAgente As Integer) As DsSegmento Implements IConfiguracionElementoSGR.ConsultarSegmentos
        ' The segment methods delegate to the shared GestorSegmento instance; no rule check or
        ' transaction is opened in this class for them.
        Return GestorSegmento.getInstance.ConsultarSegmentoPoridAgente(idAgente)
    End Function

    Public Sub EliminarSegmento(ByVal IdSegmento As Integer) Implements IConfiguracionElementoSGR.EliminarSegmento
        ' Any rule on deleting a segment is applied by GestorSegmento, not here.
        GestorSegmento.getInstance.EliminarSegmento(IdSegmento)
    End Sub

    Public Function CargarSegmento(ByVal idSegmento As Integer) As DsSegmento Implements IConfiguracionElementoSGR.CargarSegmento
        Return GestorSegmento.getInstance.ConsultarSegmentoPoridSegmento(idSegmento)
    End Function

    Public Sub GuardarSegmento(ByVal segmento As DsSegmento) Implements IConfiguracionElementoSGR.GuardarSegmento
        ' Saving a segment is handed to GestorSegmento as is.
        GestorSegmento.getInstance.GuardarSegmento(segmento)
    End Sub

#End Region

#Region "Categorias"

    Public Function ConsultarCategorias(ByVal IdEmpresa As Integer) As DsCategoriaRiesgo Implements IConfiguracionElementoSGR.ConsultarCategorias
        ' The category methods delegate to the shared audGestorCategoriaRiesgo instance, which
        ' also serves the risk-model list below.
        Return audGestorCategoriaRiesgo.getInstance.ConsultarCategoriaRiesgoPoridEmpresa(IdEmpresa)
    End Function

    Public Sub EliminarCategoria(ByVal IdCategoria As Integer, ByVal idUsuario As Integer) Implements IConfiguracionElementoSGR.EliminarCategoria
        ' The user id is passed on to the gestor along with the category id.
        audGestorCategoriaRiesgo.getInstance.EliminarCategoriaRiesgo(IdCategoria, idUsuario)
    End Sub

    Public Function BuscarCategoriaPorIdentificador(ByVal idCategoria As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo Implements IConfiguracionElementoSGR.BuscarCategoriaPorIdentificador
        Return audGestorCategoriaRiesgo.getInstance.BuscarCategoriaPorIdentificador(idCategoria, idEmpresa)
    End Function

    Public Function BuscarCategoriaPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String) As DsCategoriaRiesgo Implements IConfiguracionElementoSGR.BuscarCategoriaPorDescripcion
        Return audGestorCategoriaRiesgo.getInstance.BuscarCategoriaPorDescripcion(idEmpresa, descripcion)
    End Function

    Public Function CargarCategoria(ByVal idCategoria As Integer) As DsCategoriaRiesgo Implements IConfiguracionElementoSGR.CargarCategoria
        Return audGestorCategoriaRiesgo.getInstance.ConsultarCategoriaRiesgoPoridCategoriaRiesgo(idCategoria)
    End Function

    Public Function GuardarCategoria(ByVal categoria As DsCategoriaRiesgo) As Integer Implements IConfiguracionElementoSGR.GuardarCategoria
        ' Returns the gestor's result as Integer, unlike the control, objective and agent saves,
        ' which return Object.
        Return audGestorCategoriaRiesgo.getInstance.GuardarCategoriaRiesgo(categoria)
    End Function

    Public Function ConsultarCategoriasPorModeloRiesgo(ByVal idModRiego As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo Implements IConfiguracionElementoSGR.ConsultarCategoriasPorModeloRiesgo
        ' Lists the categories of one risk model within the company.
        Return audGestorCategoriaRiesgo.getInstance.ConsultarCategoriaRiesgoPoridModRiesgo(idModRiego, idEmpresa)
    End Function

    Public Function ConsultarRelacionCategoriaAmenaza(ByVal idCategoria As Integer) As DsRiesgoAmenaza Implements IConfiguracionElementoSGR.ConsultarRelacionCategoriaAmenaza
        Dim dao As IDaoRiesgoAmenaza = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRiesgoAmenaza)
        ' Returns the RiesgoAmenaza links of a category, read directly through the DAO.
        Return dao.ConsultarRiesgoAmenazaPoridCategoriaRiesgo(idCategoria)
    End Function

    Public Function ConsultarRiesgoAmenazaPoridCategoriaRiesgoYNoEstudio(ByVal idCategoriaRiesgo As Integer, ByVal idEstudio As Integer) As DsRiesgoAmenaza Implements IConfiguracionElementoSGR.ConsultarRiesgoAmenazaPoridCategoriaRiesgoYNoEstudio
        Dim dao As IDaoRiesgoAmenaza = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRiesgoAmenaza)
        ' Passes both ids through unchanged to the DAO query of the same name.
        Return dao.ConsultarRiesgoAmenazaPoridCategoriaRiesgoYNoEstudio(idCategoriaRiesgo, idEstudio)
    End Function

    ''' <summary>
    ''' No se elimina la relación de una categoría con una amenaza que ya usa algún estudio.
    ''' </summary>
    Public Sub EliminarRelacionCategoriaAmenaza(ByVal idRiesgoAmenaza As Integer) Implements IConfiguracionElementoSGR.EliminarRelacionCategoriaAmenaza
        Dim dao As IDaoRiesgoAmenaza = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRiesgoAmenaza)
        ' Counted by the relation id; any use in a study blocks the delete, and the message has no
        ' id formatted into it.
        If dao.ContarRiesgoAmenazaEnEstudio(idRiesgoAmenaza) > 0 Then
            LanzarErrorNegocio(My.Resources.DescripcionErrores.RelacionExisteEnEstudio)
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarRiesgoAmenaza(idRiesgoAmenaza, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Una categoría y una amenaza se relacionan una sola vez.
    ''' </summary>
    Public Sub EstablecerRelacionCategoriaAmenaza(ByVal riesgoAmenaza As DsRiesgoAmenaza) Implements IConfiguracionElementoSGR.EstablecerRelacionCategoriaAmenaza
        Dim dao As IDaoRiesgoAmenaza = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRiesgoAmenaza)
        Dim fila As DsRiesgoAmenaza.TblRiesgoAmenazaRow = riesgoAmenaza.TblRiesgoAmenaza(0)
        ' The pair is the category id and amenaza id of the first row. The check runs before a
        ' connection is opened, so a refused relation writes nothing.
        If dao.ConsultarRiesgoAmenazaPoridCategoriaRiesgoAndidAmenaza(fila.idCategoriaRiesgo, fila.idAmenaza).TblRiesgoAmenaza.Count > 0 Then
            LanzarErrorNegocio(My.Resources.DescripcionErrores.RelacionYaExiste)
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.GuardarRiesgoAmenaza(riesgoAmenaza, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

#End Region

#Region "Modelos de riesgo"

    Public Function ConsultarModRiesgos(ByVal idEmpresa As Integer) As DsModRiesgo Implements IConfiguracionElementoSGR.ConsultarModRiesgos
        ' The risk models are listed through audGestorCategoriaRiesgo, while the other model
        ' methods use the DAO.
        Return audGestorCategoriaRiesgo.getInstance.ConsultarModRiesgos(idEmpresa)
    End Function

    ''' <summary>
    ''' No se elimina un modelo de riesgo que tiene categorías.
    ''' </summary>
    Public Sub EliminarModeloRiesgo(ByVal idModeloRiesgo As Integer) Implements IConfiguracionElementoSGR.EliminarModeloRiesgo
        Dim dao As IDaoModeloRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoModeloRiesgo)
        ' A model with at least one category is refused; the message carries the model id.
        If dao.ContarModeloRiesgoEnCategoriaRiesgo(idModeloRiesgo) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ModeloRiesgoExistenteEnCategoriaRiesgo, idModeloRiesgo))
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarModeloRiesgo(idModeloRiesgo, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function CargarModeloRiesgoPorIdModelo(ByVal IdModeloRiesgo As Integer) As DsModRiesgo Implements IConfiguracionElementoSGR.CargarModeloRiesgoPorIdModelo
        Dim dao As IDaoModeloRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoModeloRiesgo)
        Return dao.ConsultarModeloRiesgoPoridModRiesgo(IdModeloRiesgo)
    End Function

    ''' <summary>
    ''' El nombre del modelo, y su código cuando lo tiene, no se repiten en la empresa.
    ''' </summary>
    Public Sub GuardarModeloRiesgo(ByVal modeloRiesgo As DsModRiesgo) Implements IConfiguracionElementoSGR.GuardarModeloRiesgo
        Dim dao As IDaoModeloRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoModeloRiesgo)
        Dim fila As DsModRiesgo.TblModRiesgoRow = modeloRiesgo.TblModRiesgo(0)
        ' The name query takes nombreModalidad before the company, while the code query below
        ' takes the company first. In both, a match on the row's own idModRiesgo is allowed.
        Dim ds As DsModRiesgo = dao.ConsultarModeloRiesgoPornombreModalidadAndidEmpresa(fila.nombreModalidad, fila.idEmpresa)
        If ds.TblModRiesgo.Count > 0 AndAlso ds.TblModRiesgo(0).idModRiesgo <> fila.idModRiesgo Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ModRiesgoExistePorConsultarModRiesgoPorNombreRiesgoAndidEmpresa, fila.nombreModalidad))
        End If
        ' Only a non-null, non-empty code is checked for repeats.
        If Not fila.IscodigoNull AndAlso fila.codigo <> "" Then
            ds = dao.ConsultarModeloRiesgoPoridEmpresaAndCodigo(fila.idEmpresa, fila.codigo)
            If ds.TblModRiesgo.Count > 0 AndAlso ds.TblModRiesgo(0).idModRiesgo <> fila.idModRiesgo Then
                LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.ModRiesgoYaExistePorCodigoAndidEmpresa, fila.codigo))
            End If
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.GuardarModeloRiesgo(modeloRiesgo, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function ConsultarModelos() As DsModelo Implements IConfiguracionElementoSGR.ConsultarModelos
        Dim dao As IDaoModeloRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoModeloRiesgo)
        ' Takes no company and returns the base models.
        Return dao.ConsultarModelos()
    End Function

#End Region

#Region "Escenario-Configuracion"

    Public Function ConsultarEscenarios(ByVal IdTipoEscenario As Integer, ByVal IdEmpresa As Integer) As DsEscenario Implements IConfiguracionElementoSGR.ConsultarEscenarios
        Dim dao As IDaoEscenario = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenario)
        ' Escenarios are listed by type within the company; the overload below also narrows them
        ' by study.
        Return dao.ConsultarEscenarioPoridTipoEscenarioAndidEmpresa(IdTipoEscenario, IdEmpresa)
    End Function

    Public Function ConsultarEscenariosPorProceso(ByVal IdTipoEscenario As Integer, ByVal IdEmpresa As Integer, ByVal idEstudio As Integer) As DsEscenario Implements IConfiguracionElementoSGR.ConsultarEscenariosPorProceso
        Dim dao As IDaoEscenario = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenario)
        Return dao.ConsultarEscenarioPoridTipoEscenarioAndidEmpresaAndidEstudio(IdTipoEscenario, IdEmpresa, idEstudio)
    End Function

    ''' <summary>
    ''' No se elimina un escenario que ya usa algún estudio o que tiene objetivos de control.
    ''' </summary>
    Public Sub EliminarEscenario(ByVal IdEscenario As Integer) Implements IConfiguracionElementoSGR.EliminarEscenario
        Dim dao As IDaoEscenario = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenario)
        ' Two checks in order: use in a study, then links to control objectives. An escenario with
        ' both reports only the study error.
        If dao.ContarEscenarioEnEstudioEscenario(IdEscenario) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.EscenarioExistenteEnEstudioEscenario, IdEscenario))
        End If
        If dao.ContarEscenarioEnEscenarioObjetivo(IdEscenario) > 0 Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.EscenarioExistenteEnEscenarioObjetivo, IdEscenario))
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarEscenario(IdEscenario, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function BuscarEscenarioPorIdentificador(ByVal idEscenario As Integer, ByVal idEmpresa As Integer, ByVal idTipoEscenario As Integer) As DsEscenario Implements IConfiguracionElementoSGR.BuscarEscenarioPorIdentificador
        Dim dao As IDaoEscenario = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenario)
        ' All three values filter together, so an escenario of another type or company is not
        ' returned.
        Return dao.ConsultarEscenarioPoridEscenarioAndidEmpresaAndidTipoEscenario(idEscenario, idEmpresa, idTipoEscenario)
    End Function

    Public Function BuscarEscenarioPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String, ByVal idTipoEscenario As Integer) As DsEscenario Implements IConfiguracionElementoSGR.BuscarEscenarioPorDescripcion
        Dim dao As IDaoEscenario = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenario)
        Return dao.ConsultarEscenarioPoridEmpresaAnddescripcionEscenarioAndidTipoEscenario(idEmpresa, descripcion, idTipoEscenario)
    End Function

    Public Function CargarEscenario(ByVal idEscenario As Integer) As DsEscenario Implements IConfiguracionElementoSGR.CargarEscenario
        Dim dao As IDaoEscenario = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenario)
        Return dao.ConsultarEscenarioPoridEscenario(idEscenario)
    End Function

    ''' <summary>
    ''' La descripción del escenario no se repite entre los de su tipo en la empresa, ni su
    ''' código, cuando lo tiene, en la empresa.
    ''' </summary>
    Public Sub GuardarEscenario(ByVal escenario As DsEscenario) Implements IConfiguracionElementoSGR.GuardarEscenario
        Dim dao As IDaoEscenario = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenario)
        Dim fila As DsEscenario.TblEscenarioRow = escenario.TblEscenario(0)
        ' The description is unique only among escenarios of the same type in the company, while
        ' the code below is unique across the company. For example, the same description under
        ' types 1 and 2 is accepted, but the same code under types 1 and 2 is refused.
        Dim ds As DsEscenario = dao.ConsultarEscenarioPoridEmpresaAnddescripcionEscenarioAndidTipoEscenario(fila.idEmpresa, fila.descripcionEscenario, fila.idTipoEscenario)
        If ds.TblEscenario.Count > 0 AndAlso ds.TblEscenario(0).idEscenario <> fila.idEscenario Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.EscenarioExistePorDescripcionEscenario, fila.descripcionEscenario))
        End If
        ' Empty and null codes skip the code check.
        If Not fila.IscodigoNull AndAlso fila.codigo <> "" Then
            ds = dao.ConsultarEscenarioPoridEmpresaAndCodigo(fila.idEmpresa, fila.codigo)
            If ds.TblEscenario.Count > 0 AndAlso ds.TblEscenario(0).idEscenario <> fila.idEscenario Then
                LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.EscenarioExistePorConsultarCategoriaRiesgoPorCodigoAndidEmpresa, fila.codigo))
            End If
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.GuardarEscenario(escenario, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function ConsultarRelacionEscenarioObjetivo(ByVal idEscenario As Integer) As DsEscenarioObjetivo Implements IConfiguracionElementoSGR.ConsultarRelacionEscenarioObjetivo
        Dim dao As IDaoEscenarioObjetivo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioObjetivo)
        ' Returns the objective links of one escenario.
        Return dao.ConsultarEscenarioObjetivoPoridEscenario(idEscenario)
    End Function

    ''' <summary>
    ''' Removes the link with no rule check.
    ''' </summary>
    Public Sub EliminarRelacionEscenarioObjetivo(ByVal idEscenarioObjetivo As Integer) Implements IConfiguracionElementoSGR.EliminarRelacionEscenarioObjetivo
        Dim dao As IDaoEscenarioObjetivo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioObjetivo)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.EliminarEscenarioObjetivo(idEscenarioObjetivo, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Un escenario y un objetivo de control se relacionan una sola vez.
    ''' </summary>
    Public Sub EstablecerRelacionEscenarioObjetivo(ByVal escenarioObjetivo As DsEscenarioObjetivo) Implements IConfiguracionElementoSGR.EstablecerRelacionEscenarioObjetivo
        Dim dao As IDaoEscenarioObjetivo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEscenarioObjetivo)
        Dim fila As DsEscenarioObjetivo.TblEscenarioObjetivoRow = escenarioObjetivo.TblEscenarioObjetivo(0)
        ' The existence check uses the escenario id and objective id of the first row and runs
        ' before the transaction, so a repeated pair is refused without opening a connection.
        If dao.ConsultarEscenarioObjetivoPoridEscenarioAndidObjetivo(fila.idEscenario, fila.idObjetivo).TblEscenarioObjetivo.Count > 0 Then
            LanzarErrorNegocio(My.Resources.DescripcionErrores.RelacionYaExiste)
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.GuardarEscenarioObjetivo(escenarioObjetivo, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

#End Region

#Region "Tratamiento y monitoreo"

    Public Function ConsultarAlternativaTratamiento(ByVal idEmpresa As Integer) As DsAlternativaTratamiento Implements IConfiguracionElementoSGR.ConsultarAlternativaTratamiento
        Dim dao As IDaoAlternativaTratamiento = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAlternativaTratamiento)
        ' Treatment alternatives are read per company.
        Return dao.ConsultarAlternativaTratamientoPoridEmpresa(idEmpresa)
    End Function

    ''' <summary>
    ''' Las alternativas de tratamiento no se repiten.
    ''' </summary>
    Public Sub GuardarParametrizacionAlternativaTratamientoRiesgo(ByVal dsAlternativa As DsAlternativaTratamiento) Implements IConfiguracionElementoSGR.GuardarParametrizacionAlternativaTratamientoRiesgo
        ' Alternatives are compared as trimmed upper-case text, so "Evitar" and " EVITAR" count as
        ' the same; deleted rows are ignored.
        If HayValorRepetido(dsAlternativa.TblAlternativaTratamiento, dsAlternativa.TblAlternativaTratamiento.AlternativaColumn.ColumnName) Then
            LanzarErrorNegocio(My.Resources.DescripcionErrores.ErrorAlternativaTratamientoRepetida)
        End If
        Dim dao As IDaoAlternativaTratamiento = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoAlternativaTratamiento)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.GuardarAlternativaTratamiento(dsAlternativa, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Los textos de la manejabilidad y de la prioridad, y los valores del estado de las
    ''' recomendaciones, no se repiten. Los cinco parámetros se guardan en la misma transacción.
    ''' </summary>
    Public Sub GuardarParametrosMonitoreo(ByVal manejabilidadRiesgo As DsManejabilidadRiesgoResidual, ByVal estadoRiesgo As DsEstadoRiesgo, ByVal efectividadATratamiento As DsEfectividadTratamiento, ByVal prioridadRecomendacion As DsPrioridadAccionTratamiento, ByVal estadoRecomendacion As DsEstadoRecomendacion) Implements IConfiguracionElementoSGR.GuardarParametrosMonitoreo
        ' Three checks run in order: manejabilidad texts, priority texts, then
        ' recommendation-state values. Risk states and treatment effectiveness are saved without
        ' any repeat check.
        If HayValorRepetido(manejabilidadRiesgo.TblManejabilidadRiesgoResidual, manejabilidadRiesgo.TblManejabilidadRiesgoResidual.textoColumn.ColumnName) Then
            LanzarErrorNegocio(My.Resources.DescripcionErrores.ErrorManejabilidadRiesgoRepetida)
        End If
        If HayValorRepetido(prioridadRecomendacion.TblPrioridadAccionTratamiento, prioridadRecomendacion.TblPrioridadAccionTratamiento.textoColumn.ColumnName) Then
            LanzarErrorNegocio(My.Resources.DescripcionErrores.ErrorPrioridadRecomendacionRepetida)
        End If
        If HayValorRepetido(estadoRecomendacion.TblEstadoRecomendacion, estadoRecomendacion.TblEstadoRecomendacion.valorRecomendacionColumn.ColumnName) Then
            LanzarErrorNegocio(My.Resources.DescripcionErrores.ErrorEstadoRecomendacionRepetido)
        End If
        Dim daoManejabilidad As IDaoManejabilidadRiesgoResidual = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoManejabilidadRiesgoResidual)
        Dim daoEstadoRiesgo As IDaoEstadoRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstadoRiesgo)
        Dim daoEfectividad As IDaoEfectividadTratamiento = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEfectividadTratamiento)
        Dim daoPrioridad As IDaoPrioridadAccionTratamiento = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoPrioridadAccionTratamiento)
        Dim daoEstadoRecomendacion As IDaoEstadoRecomendacion = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstadoRecomendacion)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            ' All five DAOs share the same db object and run in this order; a failure in any of
            ' them rolls back every save made before it, so the five parameter sets are stored all
            ' together or not at all.
            db.BeginTran()
            daoManejabilidad.GuardarManejabilidadRiesgoResidual(manejabilidadRiesgo, db)
            daoEstadoRiesgo.GuardarEstadoRiesgo(estadoRiesgo, db)
            daoEfectividad.GuardarEfectividadTratamiento(efectividadATratamiento, db)
            daoPrioridad.GuardarPrioridadAccionTratamiento(prioridadRecomendacion, db)
            daoEstadoRecomendacion.GuardarEstadoRecomendacion(estadoRecomendacion, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function ConsultarEfectividadAccionesTratamiento(ByVal idEmpresa As Integer) As DsEfectividadTratamiento Implements IConfiguracionElementoSGR.ConsultarEfectividadAccionesTratamiento
        Dim dao As IDaoEfectividadTratamiento = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEfectividadTratamiento)
        ' The monitoring queries below each read one parameter set of the company through its own
        ' DAO.
        Return dao.ConsultarEfectividadTratamientoPoridEmpresa(idEmpresa)
    End Function

    Public Function ConsultarManejabilidadRiesgoResidual(ByVal idEmpresa As Integer) As DsManejabilidadRiesgoResidual Implements IConfiguracionElementoSGR.ConsultarManejabilidadRiesgoResidual
        Dim dao As IDaoManejabilidadRiesgoResidual = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoManejabilidadRiesgoResidual)
        Return dao.ConsultarManejabilidadRiesgoResidualPoridEmpresa(idEmpresa)
    End Function

    Public Function ConsultarEstadoRiesgo(ByVal idEmpresa As Integer) As DsEstadoRiesgo Implements IConfiguracionElementoSGR.ConsultarEstadoRiesgo
        Dim dao As IDaoEstadoRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstadoRiesgo)
        Return dao.ConsultarEstadoRiesgoPoridEmpresa(idEmpresa)
    End Function

    Public Function ConsultarEstadoRecomendacion(ByVal idEmpresa As Integer) As DsEstadoRecomendacion Implements IConfiguracionElementoSGR.ConsultarEstadoRecomendacion
        Dim dao As IDaoEstadoRecomendacion = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstadoRecomendacion)
        Return dao.ConsultarEstadoRecomendacionPoridEmpresa(idEmpresa)
    End Function

    Public Function ConsultarPrioridadAccionesTratamiento(ByVal idEmpresa As Integer) As DsPrioridadAccionTratamiento Implements IConfiguracionElementoSGR.ConsultarPrioridadAccionesTratamiento
        Dim dao As IDaoPrioridadAccionTratamiento = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoPrioridadAccionTratamiento)
        Return dao.ConsultarPrioridadAccionTratamientoPoridEmpresa(idEmpresa)
    End Function

    Public Function ConsultarEstadoRecomedacionPorIdEstadoAccion(ByVal idEstadoAccion As Integer) As DsEstadoRecomendacion Implements IConfiguracionElementoSGR.ConsultarEstadoRecomedacionPorIdEstadoAccion
        Dim dao As IDaoEstadoRecomendacion = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstadoRecomendacion)
        ' Looks up one recommendation state by its id, with no company filter.
        Return dao.ConsultarEstadoRecomendacionPoridEstadoAccion(idEstadoAccion)
    End Function

    Public Function ConsultarIdentificadorEstadoRecomendacion(ByVal idEmpresa As Integer, ByVal valorRecomendacion As Integer) As DsEstadoRecomendacion Implements IConfiguracionElementoSGR.ConsultarIdentificadorEstadoRecomendacion
        Dim dao As IDaoEstadoRecomendacion = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstadoRecomendacion)
        ' Finds the state whose value matches within the company, so the caller can get the id for
        ' a given numeric value.
        Return dao.ConsultarEstadoRecomendacionPoridEmpresaAndvalorRecomendacion(idEmpresa, valorRecomendacion)
    End Function

#End Region

#Region "Respuestas y proteccion existente"

    Public Function ConsultarRespuesta(ByVal idEmpresa As Integer) As DsRespuesta Implements IConfiguracionElementoSGR.ConsultarRespuesta
        Dim dao As IDaoRespuesta = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRespuesta)
        ' Answers are read per company.
        Return dao.ConsultarRespuesta(idEmpresa)
    End Function

    Public Function ConsultarRespuestaPorIdRespuestaEmpresa(ByVal idRespuestaEmpresa As Integer) As DsRespuesta Implements IConfiguracionElementoSGR.ConsultarRespuestaPorIdRespuestaEmpresa
        Dim dao As IDaoRespuesta = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRespuesta)
        ' Reads a single answer by its company-answer id.
        Return dao.ConsultarRespuestaPoridRespuestaEmpresa(idRespuestaEmpresa)
    End Function

    ''' <summary>
    ''' Los valores de las respuestas no se repiten.
    ''' </summary>
    Public Sub GuardarParametrosRespuesta(ByVal dsRespuesta As DsRespuesta) Implements IConfiguracionElementoSGR.GuardarParametrosRespuesta
        ' Answers are checked on valorRespuesta alone; the same value on two rows stops the save
        ' before a connection is opened.
        If HayValorRepetido(dsRespuesta.TblRespuesta, dsRespuesta.TblRespuesta.valorRespuestaColumn.ColumnName) Then
            LanzarErrorNegocio(My.Resources.DescripcionErrores.ErrorRespuestaRepetida)
        End If
        Dim dao As IDaoRespuesta = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoRespuesta)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.GuardarRespuesta(dsRespuesta, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    Public Function CargarParametrosPeyRr(ByVal idEmpresa As Integer) As DsProteccionRiesgo Implements IConfiguracionElementoSGR.CargarParametrosPeyRr
        Dim dao As IDaoProteccionExistenteRiesgoResidual = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProteccionExistenteRiesgoResidual)
        ' One DAO query returns the existing-protection and residual-risk data of the company
        ' together.
        Return dao.ConsultarDatosDeProteccionExistenteAndRiesgoResidual(idEmpresa)
    End Function

    ''' <summary>
    ''' Los valores de la protección existente no se repiten.
    ''' </summary>
    Public Sub GuardarParametrizacionProteccionExistenteRiesgoResidual(ByVal dsEvaluacionAmenazas As DsProteccionRiesgo) Implements IConfiguracionElementoSGR.GuardarParametrizacionProteccionExistenteRiesgoResidual
        ' Only the protection value is checked for repeats; other columns may repeat freely.
        If HayValorRepetido(dsEvaluacionAmenazas.TblProtExistenteRiesgoResidual, dsEvaluacionAmenazas.TblProtExistenteRiesgoResidual.valorProteccionColumn.ColumnName) Then
            LanzarErrorNegocio(My.Resources.DescripcionErrores.ErrorProteccionRepetida)
        End If
        Dim dao As IDaoProteccionExistenteRiesgoResidual = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoProteccionExistenteRiesgoResidual)
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            dao.GuardarProteccionExistenteRiesgoResidual(dsEvaluacionAmenazas, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' La descripción del tipo de riesgo no se repite en la empresa.
    ''' </summary>
    Public Sub GuardarTipoRiesgo(ByVal tipoRiesgo As DsTipoRiesgo) Implements IConfiguracionElementoSGR.GuardarTipoRiesgo
        Dim dao As IDaoTipoRiesgo = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoTipoRiesgo)
        Dim fila As DsTipoRiesgo.TblTipoRiesgoRow = tipoRiesgo.TblTipoRiesgo(0)
        ' The description is unique within the company; the first row found is accepted when its
        ' idTipoRiesgo equals the one being saved.
        Dim ds As DsTipoRiesgo = dao.ConsultarTipoRiesgoPoridEmpresaAnddescripcionTipo(fila.idEmpresa, fila.descripcionTipo)
        If ds.TblTipoRiesgo.Count > 0 AndAlso ds.TblTipoRiesgo(0).idTipoRiesgo <> fila.idTipoRiesgo Then
            LanzarErrorNegocio(String.Format(My.Resources.DescripcionErrores.TipoRiesgoExistePorDescripcion, fila.descripcionTipo))
        End If
        Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
        Try
            db.BeginTran()
            ' The type of risk is written inside its own transaction after the uniqueness check
            ' has passed.
            dao.GuardarTipoRiesgo(tipoRiesgo, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

#End Region

#Region "Vulnerabilidades y costos"

    Public Function ConsultarVulnerabilidades(ByVal IdEmpresa As Integer) As DsVulnerabilidad Implements IConfiguracionElementoSGR.ConsultarVulnerabilidades
        ' The vulnerability methods delegate to the shared GestorVulnerabilidades instance; no
        ' check or transaction is made in this class for them.
        Return GestorVulnerabilidades.getInstance.ConsultarVulnerabilidadesPoridEmpresa(IdEmpresa)
    End Function

    Public Function BuscarVulnerabilidadPorIdentificador(ByVal idVulnerabilidad As Integer, ByVal idEmpresa As Integer) As DsVulnerabilidad Implements IConfiguracionElementoSGR.BuscarVulnerabilidadPorIdentificador
        ' Filters by vulnerability id and company together through the gestor.
        Return GestorVulnerabilidades.getInstance.BuscarVulnerabilidadPorIdentificador(idVulnerabilidad, idEmpresa)
    End Function

    Public Function BuscarVulnerabilidadPorDescripcion(ByVal idEmpresa As Integer, ByVal descripcion As String) As DsVulnerabilidad Implements IConfiguracionElementoSGR.BuscarVulnerabilidadPorDescripcion
        Return GestorVulnerabilidades.getInstance.BuscarVulnerabilidadPorDescripcion(idEmpresa, descripcion)
    End Function

    Public Function CargarVulnerabilidad(ByVal idVulnerabilidad As Integer) As DsVulnerabilidad Implements IConfiguracionElementoSGR.CargarVulnerabilidad
        Return GestorVulnerabilidades.getInstance.ConsultarVulnerabilidadPoridVulnerabilidad(idVulnerabilidad)
    End Function

    Public Sub GuardarVulnerabilidad(ByVal vulnerabilidad As DsVulnerabilidad) Implements IConfiguracionElementoSGR.GuardarVulnerabilidad
        ' Saving is handed to the gestor as is, with no check here.
        GestorVulnerabilidades.getInstance.GuardarVulnerabilidad(vulnerabilidad)
    End Sub

    Public Sub EliminarVulnerabilidad(ByVal idVulnerabilidad As Integer) Implements IConfiguracionElementoSGR.EliminarVulnerabilidad
        ' Any rule on deleting a vulnerability is applied by the gestor.
        GestorVulnerabilidades.getInstance.EliminarVulnerabilidad(idVulnerabilidad)
    End Sub

    Public Function ConsultarCostoControles() As DsCostoControl Implements IConfiguracionElementoSGR.ConsultarCostoControles
        ' Takes no company; control costs are read through the shared GestorCostoControl instance.
        Return GestorCostoControl.getInstance.ConsultarCostoControles()
    End Function

    Public Function CargarDatosCostoControl(ByVal idFactorCostoControl As Integer) As DsCostoControl Implements IConfiguracionElementoSGR.CargarDatosCostoControl
        ' Loads the data of one cost factor by its id.
        Return GestorCostoControl.getInstance.ConsultarDatosCostoControl(idFactorCostoControl)
    End Function

    Public Sub GuardarCostoControl(ByVal costo As DsCostoControl) Implements IConfiguracionElementoSGR.GuardarCostoControl
        ' The cost dataset goes to GestorCostoControl unchanged, without a rule check in this
        ' class.
        GestorCostoControl.getInstance.GuardarCostoControl(costo)
    End Sub

#End Region

End Class
