Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.SistemaGestionRiesgos
Imports Com.Alvozo.LogicaNegocio
Namespace GestorSGR
    ''' <summary>
    ''' Áreas organizacionales que participan en un estudio (EstudioArea).
    ''' </summary>
    Public Class GestorEstudioArea
        ''' <summary>
        ''' Shared slot for the single instance; it is Nothing until getInstance first runs.
        ''' </summary>
        Private Shared instance As GestorEstudioArea = Nothing

        ''' <summary>
        ''' Private so instances come only from getInstance.
        ''' </summary>
        Private Sub New()

        End Sub

        Public Shared Function getInstance() As GestorEstudioArea
            ' The first call creates the instance, and later calls reuse it.
            If IsNothing(instance) Then
                instance = New GestorEstudioArea()
            End If
            Return instance
        End Function

        ''' <summary>
        ''' Áreas de la empresa, marcadas las que participan en el estudio.
        ''' </summary>
        Public Function ConsultarAreasEstudios(ByVal idEstudio As Integer, ByVal idEmpresa As Integer) As DsEstudioArea
            ' Reads through the characterization DAO rather than the EstudioArea DAO that the
            ' other methods use.
            Dim dao As IDaoCaracterizacion = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCaracterizacion), IDaoCaracterizacion)
            Return dao.ConsultarAreasEmpresaEnEstudio(idEstudio, idEmpresa)
        End Function

        Public Function ConsultarAreasPorIdEstudio(ByVal idEstudio As Integer) As DsEstudioArea
            Dim dao As IDaoEstudioArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioArea), IDaoEstudioArea)
            ' Calls the EstudioArea DAO with an empty string as its second argument.
            Return dao.ConsultarAreasPorIdEstudio(idEstudio, "")
        End Function

        Public Function ConsultarEstudioAreaPorIdEstudioArea(ByVal idEstudioArea As Integer) As DsEstudioArea
            Dim dao As IDaoEstudioArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioArea), IDaoEstudioArea)
            ' Loads one study-area link by its own key.
            Return dao.ConsultarEstudioAreaPorIdEstudioArea(idEstudioArea)
        End Function

        Public Function ConsultarAreasPorIdEstudioQuePasanDeEtapaTresEnAdelante(ByVal idEstudio As Integer) As DsEstudioArea
            ' Stage filtering is done in the DAO; this layer passes the id through.
            Dim dao As IDaoEstudioArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioArea), IDaoEstudioArea)
            Return dao.ConsultarAreasPorIdEstudioQuePasanDeEtapaTresEnAdelante(idEstudio)
        End Function

        ''' <summary>
        ''' Un área marcada y sin id se inserta; una con id y ya no marcada se borra. Usa la
        ''' transacción de db, que no se cierra aquí.
        ''' </summary>
        Public Sub GuardarAreasEstudio(ByVal dsEstudioArea As DsEstudioArea, ByVal db As IDataBase)
            Dim dao As IDaoEstudioArea = CType(LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEstudioArea), IDaoEstudioArea)
            For Each fila As DsEstudioArea.TblEstudioAreaRow In dsEstudioArea.TblEstudioArea
                Dim idEstudioArea As Integer = 0
                ' A null key means the area link is not stored yet, and it is compared as 0.
                If Not fila.IsidEstudioAreaNull Then idEstudioArea = fila.idEstudioArea
                ' A null selection counts as selected. OrElse keeps the typed getter from being
                ' read on a null value.
                Dim seleccionado As Boolean = fila.IsseleccionadoNull OrElse fila.seleccionado
                ' Example: a row with key 0 and seleccionado True is inserted, and key 9 with
                ' seleccionado False deletes link 9. Key 9 still selected, or key 0 unselected, is
                ' skipped.
                If seleccionado And idEstudioArea = 0 Then
                    ' Writing the new key back keeps a repeated save of the same dataset from
                    ' inserting the area again.
                    fila.idEstudioArea = dao.InsertarEstudioArea(fila, db)
                ElseIf Not seleccionado And idEstudioArea <> 0 Then
                    ' The row keeps its old key after the delete.
                    dao.EliminarEstudioArea(idEstudioArea, db)
                End If
            Next
        End Sub
    End Class
End Namespace
