Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Namespace GestorSGR
    ''' <summary>
    ''' Relación de una amenaza del estudio con los activos que impacta.
    ''' </summary>
    Public Class GestorEstudioAmenazaActivo
        ''' <summary>
        ''' Single shared instance, created lazily by getInstance. The class keeps no other fields,
        ''' so callers share no data through it.
        ''' </summary>
        Private Shared instance As GestorEstudioAmenazaActivo = Nothing

        ''' <summary>
        ''' Private, so getInstance is the only way to obtain an object.
        ''' </summary>
        Private Sub New()

        End Sub

        ''' <summary>
        ''' The first call creates the instance and every later call returns that same object.
        ''' </summary>
        Public Shared Function getInstance() As GestorEstudioAmenazaActivo
            If IsNothing(instance) Then
                instance = New GestorEstudioAmenazaActivo()
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Una fila marcada y sin id se inserta; una con id y ya no marcada se borra. Usa la
        ''' transacción de db, que no se cierra aquí.
        ''' </summary>
        Public Sub GuardarRelacionAmenazaActivo(ByVal dsEstudioAmenazaActivo As DsEstudioAmenazaActivo, ByVal db As IDataBase)
            ' The DAO is looked up through the service locator on each call rather than held in a
            ' field.
            Dim dao As IDaoEstudioAmenazaActivo = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaActivo), IDaoEstudioAmenazaActivo)
            ' Only two states cause a database call. Marked rows that already have an id, and
            ' unmarked rows without one, are left as they are.
            For Each fila As DsEstudioAmenazaActivo.TblEstudioAmenazaActivoRow In dsEstudioAmenazaActivo.TblEstudioAmenazaActivo
                Dim id As Integer = 0
                ' A null id is read as 0, which marks a relation that has not been saved yet.
                If Not fila.IsidEstudioAmenazaActivoNull Then id = fila.idEstudioAmenazaActivo
                ' A null seleccionado counts as marked. OrElse keeps fila.seleccionado from being
                ' read when the column is null, which a typed DataRow would reject with an
                ' exception.
                Dim seleccionado As Boolean = fila.IsseleccionadoNull OrElse fila.seleccionado
                If seleccionado And id = 0 Then
                    ' The id returned by the insert is written back into the row, so calling again
                    ' with the same dataset finds a nonzero id and does not insert twice. For
                    ' example, a row with a null id and a null seleccionado is inserted and takes
                    ' the id the DAO returns.
                    fila.idEstudioAmenazaActivo = dao.InsertarEstudioAmenazaActivo(fila, db)
                ElseIf Not seleccionado And id <> 0 Then
                    ' The delete needs only the stored id; the row itself stays in the dataset.
                    dao.EliminarEstudioAmenazaActivo(id, db)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Activos de la empresa; las filas con idEstudioAmenazaActivo distinto de 0 son las ya
        ''' relacionadas con la amenaza.
        ''' </summary>
        Public Function ConsultarActivosAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer) As DsEstudioAmenazaActivo
            ' Passes both ids straight to the DAO. The result uses the row type that
            ' GuardarRelacionAmenazaActivo and ObtenerTotalActivosImpactados later read.
            Dim dao As IDaoEstudioAmenazaActivo = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaActivo), IDaoEstudioAmenazaActivo)
            Return dao.ConsultarActivosAmenaza(idEstudioAmenaza, idEmpresa)
        End Function

        ''' <summary>
        ''' Same DAO and result type as ConsultarActivosAmenaza, narrowed to one idActivo.
        ''' </summary>
        Public Function ConsultarActivoAmenazaParaBusquedaPorIdActivo(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idActivo As Integer) As DsEstudioAmenazaActivo
            Dim dao As IDaoEstudioAmenazaActivo = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaActivo), IDaoEstudioAmenazaActivo)
            Return dao.ConsultarActivoAmenazaParaBusquedaPorIdActivo(idEstudioAmenaza, idEmpresa, idActivo)
        End Function

        ''' <summary>
        ''' Same DAO and result type as ConsultarActivosAmenaza, narrowed by descripcionActivo.
        ''' </summary>
        Public Function ConsultarActivosAmenazaParaBusquedaPorDescripcion(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal descripcionActivo As String) As DsEstudioAmenazaActivo
            Dim dao As IDaoEstudioAmenazaActivo = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaActivo), IDaoEstudioAmenazaActivo)
            Return dao.ConsultarActivosAmenazaParaBusquedaPorDescripcion(idEstudioAmenaza, idEmpresa, descripcionActivo)
        End Function

        ''' <summary>
        ''' Suma el valor de los activos marcados.
        ''' </summary>
        Public Function ObtenerTotalActivosImpactados(ByVal dsEstudioAmenazaActivo As DsEstudioAmenazaActivo) As Decimal
            ' Starts at 0, so an empty table yields 0.
            Dim total As Decimal = 0
            For Each fila As DsEstudioAmenazaActivo.TblEstudioAmenazaActivoRow In dsEstudioAmenazaActivo.TblEstudioAmenazaActivo
                ' Uses the same marking rule as the save: null or True counts. Rows with no value
                ' are skipped. Example: rows (True, 100), (null, 50), (False, 30) and (True, null)
                ' give 150.
                If (fila.IsseleccionadoNull OrElse fila.seleccionado) AndAlso Not fila.IsvalorActivoNull Then
                    total += fila.valorActivo
                End If
            Next
            Return total
        End Function

        ''' <summary>
        ''' Suma el valor de los activos que ya están relacionados con la amenaza guardada.
        ''' </summary>
        Public Function ConsultarTotalActivosAfectadosPorUnaAmenaza(ByVal idEstudioAmenaza As Integer) As Decimal
            ' The amenaza is read first only to get its idEmpresa, which ConsultarActivosAmenaza
            ' needs.
            Dim daoEstudioAmenaza As IDaoEstudioAmenaza = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenaza), IDaoEstudioAmenaza)
            Dim amenaza As DsEstudioAmenaza = daoEstudioAmenaza.ConsultarEstudioAmenazaPoridEstudioAmenaza(idEstudioAmenaza)
            ' Assumes the amenaza exists; if the query returns no row, index 0 throws.
            Dim activos As DsEstudioAmenazaActivo = ConsultarActivosAmenaza(idEstudioAmenaza, amenaza.TblEstudioAmenaza(0).idEmpresa)
            Dim total As Decimal = 0
            For Each fila As DsEstudioAmenazaActivo.TblEstudioAmenazaActivoRow In activos.TblEstudioAmenazaActivo
                ' Counts saved relations by id, not by seleccionado, so unsaved marks do not
                ' affect the result. Example: ids 7, 0 and null with values 200, 80 and 40 give
                ' 200.
                If Not fila.IsidEstudioAmenazaActivoNull AndAlso fila.idEstudioAmenazaActivo <> 0 AndAlso Not fila.IsvalorActivoNull Then
                    total += fila.valorActivo
                End If
            Next
            Return total
        End Function
    End Class
End Namespace
