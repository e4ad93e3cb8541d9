Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.audConfiguracionEmpresa
Imports Com.Alvozo.LogicaNegocio
Namespace audGestorConfiguracion
    ''' <summary>
    ''' Tipos de empresa
    ''' </summary>
    Public Class audGestorTipoEmpresa
        ''' <summary>
        ''' The single shared instance, filled on the first getInstance call.
        ''' </summary>
        Private Shared instance As audGestorTipoEmpresa = Nothing
        ''' <summary>
        ''' The constructor is private, so getInstance is the only way to get an instance.
        ''' </summary>
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Retorna la instancia
        ''' </summary>
        Public Shared Function getInstance() As audGestorTipoEmpresa
            ' Creates the object only once; later calls return the same instance.
            If IsNothing(instance) Then
                instance = New audGestorTipoEmpresa
            End If
            Return instance
        End Function

        Public Function ConsultarTipoEmpresa() As DsTipoEmpresa
            Dim daoTipoEmpresa As IaudDaoTipoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTipoEmpresa)
            ' Returns all company types from the DAO with no filter.
            Return daoTipoEmpresa.ConsultarTipoEmpresa()
        End Function

        ''' <summary>
        ''' Guarda el tipo de empresa; no puede haber dos tipos con el mismo nombre
        ''' </summary>
        Public Sub GuardarTipoEmpresa(ByVal tipoE As DsTipoEmpresa)
            Dim daoTipoEmpresa As IaudDaoTipoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.audDaoTipoEmpresa)
            ' Looks up existing types by the name in the first row of the dataset being saved, so
            ' that row must exist.
            Dim tipos As DsTipoEmpresa = daoTipoEmpresa.ConsultarTipoEmpresasPornombreTipoEmpresa(tipoE.TblTipoEmpresa(0).nombreTipoEmpresa)
            ' A name already in use blocks the save only when it belongs to another type; updating
            ' a type under its own name passes.
            If tipos.TblTipoEmpresa.Count > 0 AndAlso tipos.TblTipoEmpresa(0).idTipoEmpresa <> tipoE.TblTipoEmpresa(0).idTipoEmpresa Then
                Dim excepcion As New ExceptionLogicaNegocio
                Dim [error] As New ErrorLogicaNegocio
                [error].Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorTipoEmpresaRepetido, tipoE.TblTipoEmpresa(0).nombreTipoEmpresa)
                excepcion.agregarError([error])
                Throw excepcion
            End If

            ' Opens the connection and transaction only after the duplicate check, so a rejected
            ' name never opens a connection.
            Dim database As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Try
                database.BeginTran()
                daoTipoEmpresa.GuardarTipoEmpresa(tipoE, database)
                database.CommitTran()
            Catch ex As Exception
                ' Rolls back the transaction on any failure, then rethrows the exception; Finally
                ' still closes the connection.
                database.RollbackTran()
                Throw ex
            Finally
                database.Close()
            End Try
        End Sub

    End Class
End Namespace
