Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Namespace GestorSGR
    ''' <summary>
    ''' Relación de una amenaza del estudio con los agentes que la generan.
    ''' </summary>
    Public Class GestorEstudioAmenazaAgente
        ''' <summary>
        ''' Lazily created shared instance. The class has no other fields.
        ''' </summary>
        Private Shared instance As GestorEstudioAmenazaAgente = Nothing

        Private Sub New()

        End Sub

        ''' <summary>
        ''' The first call creates the instance; later calls return the same one.
        ''' </summary>
        Public Shared Function getInstance() As GestorEstudioAmenazaAgente
            If IsNothing(instance) Then
                instance = New GestorEstudioAmenazaAgente()
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Una fila marcada y sin id se inserta; una con id y ya no marcada se borra. Usa la
        ''' transacción de db, que no se cierra aquí.
        ''' </summary>
        Public Sub GuardarRelacionAmenazaAgente(ByVal dsEstudioAmenazaAgente As DsEstudioAmenazaAgente, ByVal db As IDataBase)
            ' Fetched from the service locator on each call.
            Dim dao As IDaoEstudioAmenazaAgente = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaAgente), IDaoEstudioAmenazaAgente)
            ' Marked rows without an id are inserted and unmarked rows with an id are deleted. All
            ' other rows are untouched.
            For Each fila As DsEstudioAmenazaAgente.TblEstudioAmenazaAgenteRow In dsEstudioAmenazaAgente.TblEstudioAmenazaAgente
                Dim id As Integer = 0
                ' A null id is read as 0, an unsaved relation.
                If Not fila.IsidEstudioAmenazaAgenteNull Then id = fila.idEstudioAmenazaAgente
                ' A null seleccionado counts as marked. OrElse avoids reading the typed column
                ' when it is null.
                Dim seleccionado As Boolean = fila.IsseleccionadoNull OrElse fila.seleccionado
                If seleccionado And id = 0 Then
                    ' Storing the returned id in the row keeps a repeat call on the same dataset
                    ' from inserting again.
                    fila.idEstudioAmenazaAgente = dao.InsertarEstudioAmenazaAgente(fila, db)
                ElseIf Not seleccionado And id <> 0 Then
                    ' Only the id is needed for the delete; the row remains in the dataset.
                    dao.EliminarEstudioAmenazaAgente(id, db)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Agentes generadores de la empresa; las filas con idEstudioAmenazaAgente distinto de 0
        ''' son las ya relacionadas con la amenaza.
        ''' </summary>
        Public Function ConsultarAgentesAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer) As DsEstudioAmenazaAgente
            ' Result rows carry idEstudioAmenazaAgente and seleccionado, which
            ' GuardarRelacionAmenazaAgente later reads.
            Dim dao As IDaoEstudioAmenazaAgente = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaAgente), IDaoEstudioAmenazaAgente)
            Return dao.ConsultarAgentesAmenaza(idEstudioAmenaza, idEmpresa)
        End Function

        ''' <summary>
        ''' Same DAO and result type as ConsultarAgentesAmenaza, narrowed to one idAgente.
        ''' </summary>
        Public Function ConsultarAgentesAmenazaParaBusquedaPorIdAgente(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idAgente As Integer) As DsEstudioAmenazaAgente
            Dim dao As IDaoEstudioAmenazaAgente = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaAgente), IDaoEstudioAmenazaAgente)
            Return dao.ConsultarAgentesAmenazaParaBusquedaPorIdAgente(idEstudioAmenaza, idEmpresa, idAgente)
        End Function

        ''' <summary>
        ''' Same DAO and result type as ConsultarAgentesAmenaza, narrowed by descripcionAgente.
        ''' </summary>
        Public Function ConsultarAgentesAmenazaParaBusquedaPorDescripcion(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal descripcionAgente As String) As DsEstudioAmenazaAgente
            Dim dao As IDaoEstudioAmenazaAgente = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaAgente), IDaoEstudioAmenazaAgente)
            Return dao.ConsultarAgentesAmenazaParaBusquedaPorDescripcion(idEstudioAmenaza, idEmpresa, descripcionAgente)
        End Function

        ''' <summary>
        ''' Segmentos del agente; las filas con idEstudioAmenazaSegmento distinto de 0 son las ya
        ''' relacionadas con la amenaza.
        ''' </summary>
        Public Function ConsultarSegmentosAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idAgente As Integer) As DsEstudioAmenazaSegmento
            ' Filters by idAgente rather than by company. The returned rows are the kind
            ' GuardarSegmentoAmenaza takes.
            Dim dao As IDaoEstudioAmenazaAgente = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaAgente), IDaoEstudioAmenazaAgente)
            Return dao.ConsultarSegmentosAmenaza(idEstudioAmenaza, idAgente)
        End Function

        ''' <summary>
        ''' Guarda en una transacción los segmentos marcados y borra los desmarcados.
        ''' </summary>
        Public Sub GuardarSegmentoAmenaza(ByVal dsEstudioAmenazaSegmento As DsEstudioAmenazaSegmento)
            ' Unlike GuardarRelacionAmenazaAgente, this method obtains its own db and owns the
            ' whole transaction, so callers do not pass one.
            Dim dao As IDaoEstudioAmenazaAgente = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaAgente), IDaoEstudioAmenazaAgente)
            Dim db As IDataBase = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase), IDataBase)
            Try
                ' Every insert and delete in the loop runs under this one transaction, so segment
                ' changes are kept or dropped together.
                db.BeginTran()
                For Each fila As DsEstudioAmenazaSegmento.TblEstudioAmenazaSegmentoRow In dsEstudioAmenazaSegmento.TblEstudioAmenazaSegmento
                    Dim id As Integer = 0
                    If Not fila.IsidEstudioAmenazaSegmentoNull Then id = fila.idEstudioAmenazaSegmento
                    Dim seleccionado As Boolean = fila.IsseleccionadoNull OrElse fila.seleccionado
                    ' Example: a row with a null id and seleccionado True is inserted. A row with
                    ' id 12 and False causes id 12 to be deleted. A row with id 12 and True is
                    ' left alone.
                    If seleccionado And id = 0 Then
                        fila.idEstudioAmenazaSegmento = dao.InsertarEstudioAmenazaSegmento(fila, db)
                    ElseIf Not seleccionado And id <> 0 Then
                        dao.EliminarEstudioAmenazaSegmento(id, db)
                    End If
                Next
                ' Reached only if every row was processed without an exception.
                db.CommitTran()
            Catch ex As Exception
                ' On any failure, the inserts and deletes already made in this transaction are
                ' undone before the exception goes back to the caller.
                db.RollbackTran()
                Throw ex
            Finally
                ' Runs on success and on failure, so the connection is closed after either a
                ' commit or a rollback.
                db.Close()
            End Try
        End Sub
    End Class
End Namespace
