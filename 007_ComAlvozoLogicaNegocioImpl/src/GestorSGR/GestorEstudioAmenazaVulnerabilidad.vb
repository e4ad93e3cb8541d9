Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Namespace GestorSGR
    ''' <summary>
    ''' Relación de una amenaza del estudio con las vulnerabilidades que aprovecha.
    ''' </summary>
    Public Class GestorEstudioAmenazaVulnerabilidad
        ''' <summary>
        ''' Shared slot for the one instance handed out by getInstance; it stays Nothing until the
        ''' first call.
        ''' </summary>
        Private Shared instance As GestorEstudioAmenazaVulnerabilidad = Nothing

        ''' <summary>
        ''' Private so the class can only be obtained through getInstance, and every caller shares
        ''' the same object.
        ''' </summary>
        Private Sub New()

        End Sub

        Public Shared Function getInstance() As GestorEstudioAmenazaVulnerabilidad
            ' The first call builds the instance and every later call returns that same object.
            ' The only field is this slot, so sharing the object carries no data between callers.
            If IsNothing(instance) Then
                instance = New GestorEstudioAmenazaVulnerabilidad()
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Una fila marcada y sin id se inserta; una con id y ya no marcada se borra. Usa la
        ''' transacción de db, que no se cierra aquí.
        ''' </summary>
        Public Sub GuardarRelacionAmenazaVulnerabilidad(ByVal dsEstudioAmenazaVulnerabilidad As DsEstudioAmenazaVulnerabilidad, ByVal db As IDataBase)
            ' The DAO is looked up from LocalizadorAccesoDatos on each call, and both the insert
            ' and the delete below receive the caller's db.
            Dim dao As IDaoEstudioAmenazaVulnerabilidad = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaVulnerabilidad), IDaoEstudioAmenazaVulnerabilidad)
            For Each fila As DsEstudioAmenazaVulnerabilidad.TblEstudioAmenazaVulnerabilidadRow In dsEstudioAmenazaVulnerabilidad.TblEstudioAmenazaVulnerabilidad
                Dim id As Integer = 0
                ' A null id is treated as 0, which means the relation has not been stored yet.
                If Not fila.IsidEstudioAmenazaVulnerabilidadNull Then id = fila.idEstudioAmenazaVulnerabilidad
                ' A null selection counts as selected. OrElse stops before fila.seleccionado is
                ' read, so its typed getter is never called on a null value.
                Dim seleccionado As Boolean = fila.IsseleccionadoNull OrElse fila.seleccionado
                ' There are four cases: a selected, unsaved row is inserted and an unselected,
                ' saved row is deleted. Selected and saved rows, or unselected and unsaved ones,
                ' are left alone. For example, a row with id 12 and seleccionado False deletes
                ' relation 12.
                If seleccionado And id = 0 Then
                    ' The new key is written back into the row, so saving the same dataset again
                    ' sees id <> 0 and does not insert it twice.
                    fila.idEstudioAmenazaVulnerabilidad = dao.InsertarEstudioAmenazaVulnerabilidad(fila, db)
                ElseIf Not seleccionado And id <> 0 Then
                    ' The row keeps its old id after the delete.
                    dao.EliminarEstudioAmenazaVulnerabilidad(id, db)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Vulnerabilidades de la empresa; las filas con idEstudioAmenazaVulnerabilidad distinto de
        ''' 0 son las ya relacionadas con la amenaza.
        ''' </summary>
        Public Function ConsultarVulnerabilidadesAmenaza(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer) As DsEstudioAmenazaVulnerabilidad
            Dim dao As IDaoEstudioAmenazaVulnerabilidad = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaVulnerabilidad), IDaoEstudioAmenazaVulnerabilidad)
            ' Returns the same dataset type that GuardarRelacionAmenazaVulnerabilidad walks row by
            ' row.
            Return dao.ConsultarVulnerabilidadesAmenaza(idEstudioAmenaza, idEmpresa)
        End Function

        Public Function ConsultarVulnerabilidadesAmenazaParaBusquedaPorIdVulnerabilidad(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal idVulnerabilidad As Integer) As DsEstudioAmenazaVulnerabilidad
            ' This is the same lookup, narrowed to one vulnerability id and passed unchanged to
            ' the DAO.
            Dim dao As IDaoEstudioAmenazaVulnerabilidad = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaVulnerabilidad), IDaoEstudioAmenazaVulnerabilidad)
            Return dao.ConsultarVulnerabilidadesAmenazaParaBusquedaPorIdVulnerabilidad(idEstudioAmenaza, idEmpresa, idVulnerabilidad)
        End Function

        Public Function ConsultarVulnerabilidadesAmenazaParaBusquedaPorDescripcion(ByVal idEstudioAmenaza As Integer, ByVal idEmpresa As Integer, ByVal descripcionVulnerabilidad As String) As DsEstudioAmenazaVulnerabilidad
            ' This is the same lookup, narrowed by description text. The string goes to the DAO as
            ' given, with no trimming or empty check here.
            Dim dao As IDaoEstudioAmenazaVulnerabilidad = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioAmenazaVulnerabilidad), IDaoEstudioAmenazaVulnerabilidad)
            Return dao.ConsultarVulnerabilidadesAmenazaParaBusquedaPorDescripcion(idEstudioAmenaza, idEmpresa, descripcionVulnerabilidad)
        End Function
    End Class
End Namespace
