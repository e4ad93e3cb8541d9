' Business-layer manager for macroprocess types. Every method gets the macroprocess-type
' data-access object from the service locator; queries by company or by type id pass straight
' through. Saving refuses a name already held by a different type id. Deleting refuses any type
' that is still counted in studies. Both writes then run in a transaction on a database object
' from the same locator, rolling back and rethrowing on failure and closing the connection in
' every case. One shared instance is created lazily by getInstance.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Namespace GestorConfiguracion
Public Class GestorTipoProceso
    Private Shared instance As GestorTipoProceso = Nothing

    Private Sub New()

    End Sub

    Public Shared Function getInstance() As GestorTipoProceso
        If IsNothing(instance) Then
            instance = New GestorTipoProceso
        End If
        Return instance
    End Function

    ''' <summary>
    ''' Returns only the data table of the company's types, not the whole dataset.
    ''' </summary>
    Public Function ObtenerTipoMacroproceso(ByVal idEmpresa As Integer) As DsTipoMacroproceso.TblTipoMacroprocesoDataTable
        Dim dao As AccesoDatos.ConfiguracionEmpresa.IDaoTipoMacroproceso = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoTipoMacroproceso), AccesoDatos.ConfiguracionEmpresa.IDaoTipoMacroproceso)
        Return dao.ConsultarTipoMacroproceso(idEmpresa)
    End Function

    Public Sub EliminarTipoProceso(ByVal idTipoProceso As Integer)
        Dim dao As AccesoDatos.ConfiguracionEmpresa.IDaoTipoMacroproceso = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoTipoMacroproceso), AccesoDatos.ConfiguracionEmpresa.IDaoTipoMacroproceso)
        ' The check is written as Not count = 0, so any non-zero result blocks deletion, not only
        ' a positive one. The exception message includes the type id.
        Dim count As Integer = dao.ContarTiposProcesoEnEstudio(idTipoProceso)
        If (Not count = 0) Then
            Dim _exception As New ExceptionLogicaNegocio()
            Dim _error As New ErrorLogicaNegocio
            _error.Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorEliminacionTipoProceso, idTipoProceso)
            _exception.agregarError(_error)
            Throw _exception
        End If
        ' Reached only when no study uses the type. The delete is committed on success, or rolled
        ' back and rethrown, and the connection is closed in Finally.
        Dim db As AccesoDatos.IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        Try
            db.BeginTran()
            dao.EliminarTipoProceso(idTipoProceso, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw
        Finally
            db.Close()
        End Try
    End Sub

    Public Function CargarTipoMacroproceso(ByVal idTipoMacroproceso As Integer) As DsTipoMacroproceso
        Dim dao As AccesoDatos.ConfiguracionEmpresa.IDaoTipoMacroproceso = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoTipoMacroproceso), AccesoDatos.ConfiguracionEmpresa.IDaoTipoMacroproceso)
        Return dao.ConsultarTipoMacroprocesosPoridTipoMacro(idTipoMacroproceso)
    End Function

    Public Sub GuardarTipoMacroproceso(ByVal tipoMacroproceso As DsTipoMacroproceso)
        Dim dao As AccesoDatos.ConfiguracionEmpresa.IDaoTipoMacroproceso = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoTipoMacroproceso), AccesoDatos.ConfiguracionEmpresa.IDaoTipoMacroproceso)
        ' The name lookup receives the whole dataset, and the conflict test compares the first row
        ' of the result with the first row of the input. For example, if type 3 holds the name and
        ' type 5 is being saved, the save is refused with the name. Saving type 3 passes as an
        ' update.
        Dim ds As DsTipoMacroproceso = dao.ObtenerTipoMacroprocesoPorNombre(tipoMacroproceso)
        If (ds.TblTipoMacroproceso.Count > 0 AndAlso ds.TblTipoMacroproceso(0).IDTIPOMACRO <> tipoMacroproceso.TblTipoMacroproceso(0).IDTIPOMACRO) Then


            Dim _exception As New ExceptionLogicaNegocio()
            Dim _error As New ErrorLogicaNegocio
            _error.Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorMacroprocesoRepetido, tipoMacroproceso.TblTipoMacroproceso(0).NOMBRETIPO)
            _exception.agregarError(_error)
            Throw _exception

        End If

        Dim db As AccesoDatos.IDataBase = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DataBase), AccesoDatos.IDataBase)
        Try
            db.BeginTran()
            ' The save runs in a transaction that is rolled back and rethrown on failure. The
            ' returned id is ignored.
            Dim idusuarioNuevo As Integer = dao.GuardarTipoMacroproceso(tipoMacroproceso, db)
            db.CommitTran()
        Catch ex As Exception
            db.RollbackTran()
            Throw ex
        Finally
            db.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same name rule as GuardarTipoMacroproceso, but returns a Boolean instead of
    ''' throwing. It returns True when no row is found or the found row has the input's own id, and
    ''' False when a different type holds the name. For example, found id 3 against input 5 gives
    ''' False.
    ''' </summary>
    Private Function ObtenerTipoMacroprocesoPorNombre(ByVal tipoMacroproceso As DsTipoMacroproceso) As Boolean
        Dim dao As AccesoDatos.ConfiguracionEmpresa.IDaoTipoMacroproceso = CType(AccesoDatos.LocalizadorAccesoDatos.ObtenerServicio(AccesoDatos.LocalizadorAccesoDatos.DaoTipoMacroproceso), AccesoDatos.ConfiguracionEmpresa.IDaoTipoMacroproceso)
        Dim ds As DsTipoMacroproceso = dao.ObtenerTipoMacroprocesoPorNombre(tipoMacroproceso)
        If (ds.TblTipoMacroproceso.Count > 0) Then
            If ds.TblTipoMacroproceso(0).IDTIPOMACRO <> tipoMacroproceso.TblTipoMacroproceso(0).IDTIPOMACRO Then
                Return False
            Else
                Return True
            End If
        Else
            Return True
        End If
    End Function

End Class
End Namespace
