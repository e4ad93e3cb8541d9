' Applies business rules for companies, economic sectors and company types on top of data-access
' objects that are looked up from LocalizadorAccesoDatos on every call. Query methods pass
' straight through to those objects. Saves and deletes first run their checks through read-only
' lookups and raise an ExceptionLogicaNegocio holding one formatted message when a rule fails.
' Only then do they obtain the database service, begin a transaction, write, and commit, or roll
' back and rethrow on failure. The connection is closed afterwards. Callers reach the single
' shared instance through getInstance.
Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.ConfiguracionEmpresa

Namespace GestorConfiguracion
    Public Class GestorEmpresa
        Private Shared instance As GestorEmpresa = Nothing

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The instance is created lazily on first use and reused afterwards; the private
        ''' constructor leaves this as the only entry point.
        ''' </summary>
        Public Shared Function getInstance() As GestorEmpresa
            If IsNothing(instance) Then
                instance = New GestorEmpresa()
            End If
            Return instance
        End Function

        Public Function ConsultarEmpresa() As DsEmpresa.TblEmpresaDataTable
            Dim daoEmpresa As IDaoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEmpresa)
            Return daoEmpresa.ConsultarEmpresa()
        End Function

        ''' <summary>
        '''   Guarda la información de una empresa
        ''' <para>retorna el identificador de la empresa agregada o modificada</para>
        ''' </summary>
        ''' <param name="empresa">Objeto DsEmpresa con la informacion de la empresa a guardar</param>
        ''' <returns>Identificador de la empresa guardada</returns>
        ''' <remarks>Solo puede existir un empresa con un mismo codigo</remarks>
        Public Function GuardarEmpresa(ByVal empresa As DsEmpresa)
            Dim daoEmpresa As IDaoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEmpresa)
            Dim empresas As DsEmpresa
            Dim dataBase As IDataBase
            ' A single error object is shared by every rule below; each failing rule throws at
            ' once, so at most one description is ever filled in.
            Dim [error] As New ErrorLogicaNegocio
            Dim numero As Integer
            Dim idEmpresa As Integer
            Dim idMetodoG As Integer
            ' Looks up any stored company with the same name before anything is written; the
            ' checks treat the first row of this result as the match and the first row of the
            ' incoming dataset as the company being saved.
            Dim empresaO As DsEmpresa.TblEmpresaDataTable = daoEmpresa.ObtenerEmpresaPorNombre(empresa.TblEmpresa(0).nombreEmpresa)

            ' valida empresa repetida por nombre
            If empresaO.Count > 0 Then
                ' If the incoming row has no logo but the stored company with this name has one,
                ' the stored logo is copied in, so an edit that omits the logo keeps it; when the
                ' match is a different company the id check right after throws anyway.
                If empresa.TblEmpresa(0).IslogoNull AndAlso Not empresaO(0).IslogoNull Then
                    empresa.TblEmpresa(0).logo = empresaO(0).logo
                End If
                ' A name match is accepted only when it is the same company; e.g. saving id 5
                ' named X while stored X has id 7 raises the duplicate-name error, while stored X
                ' with id 5 passes.
                If empresaO(0).idEmpresa <> empresa.TblEmpresa(0).idEmpresa Then
                    Dim exepcion As New ExceptionLogicaNegocio()
                    [error].Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorEmpresaRepetidaPorNombre, empresa.TblEmpresa(0).nombreEmpresa)
                    exepcion.agregarError([error])
                    Throw exepcion
                End If
            End If

            ' valida empresa repetida por codigo
            If Not empresa.TblEmpresa(0).codigo = "" Then
                ' This check runs only when a code is supplied; a stored company with that code
                ' and another id raises the duplicate-code error, and the same id passes.
                Dim tabla As DsEmpresa.TblEmpresaDataTable = daoEmpresa.ObtenerEmpresaPorCodigo(empresa.TblEmpresa(0).codigo)
                If (tabla.Count > 0) Then
                    If tabla(0).idEmpresa <> empresa.TblEmpresa(0).idEmpresa Then
                        Dim exepcion As New ExceptionLogicaNegocio()
                        [error].Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorEmpresaRepetidaPorCodigo, empresa.TblEmpresa(0).codigo)
                        exepcion.agregarError([error])
                        Throw exepcion
                    End If
                End If
            End If

            ' An id of zero marks a new company, so the method-change rule applies only to
            ' existing ones, whose stored idMetodo is loaded for comparison with the incoming
            ' value.
            If empresa.TblEmpresa(0).idEmpresa <> 0 Then
                idEmpresa = empresa.TblEmpresa(0).idEmpresa
                empresas = daoEmpresa.CargarEmpresa(idEmpresa)
                idMetodoG = empresas.TblEmpresa(0).idMetodo
                If idMetodoG <> empresa.TblEmpresa(0).idMetodo Then
                    ' A method change is refused while the company is counted in any study; e.g.
                    ' stored method 1, incoming 2 and a count of 3 raises ErrorEmpresaEstandar,
                    ' while an unchanged method skips the count entirely.
                    numero = daoEmpresa.ContarEmpresaEnEstudio(idEmpresa)
                    If numero > 0 Then
                        Dim exepcion As New ExceptionLogicaNegocio()
                        [error].Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorEmpresaEstandar, empresa.TblEmpresa(0).nombreEmpresa)
                        exepcion.agregarError([error])
                        Throw exepcion
                    End If
                End If
            End If

            ' The database service is obtained only after every validation has passed, so a
            ' rejected save never opens a transaction.
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Try

                dataBase.BeginTran()
                Dim ok As Boolean = True
                ' idEmpresa is overwritten with what the DAO's GuardarEmpresa reports, and that
                ' value is what this method returns for both new and existing companies.
                idEmpresa = daoEmpresa.GuardarEmpresa(empresa, dataBase)

                dataBase.CommitTran()

            Catch ex As Exception
                ' Rollback undoes any partial write before the exception is rethrown; the Finally
                ' block closes the connection on both success and failure.
                dataBase.RollbackTran()
                Throw ex
            Finally
                dataBase.Close()
            End Try

            Return idEmpresa
        End Function

        Public Function CargarEmpresa(ByVal IdEmpresa As Integer) As DsEmpresa
            Dim daoEmpresa As IDaoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEmpresa)
            Return daoEmpresa.CargarEmpresa(IdEmpresa)
        End Function

        Public Sub EliminarEmpresa(ByVal IdEmpresa As Integer)
            Dim daoEmpresa As IDaoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEmpresa)
            ' Deletion is refused while the company is still counted in organizational areas and
            ' then while it is counted in studies; because the area check runs first, a company in
            ' both reports only the area error.
            Dim numero As Integer = daoEmpresa.ContarEmpresaEnAreaOrganizacional(IdEmpresa)
            If numero > 0 Then
                Dim Exception As New ExceptionLogicaNegocio
                Dim [error] As New ErrorLogicaNegocio

                [error].Descripcion = String.Format(My.Resources.DescripcionErrores.EmpresaExisteEnAreaOrganizacional, IdEmpresa)
                Exception.agregarError([error])
                Throw Exception
            End If
            numero = daoEmpresa.ContarEmpresaEnEstudio(IdEmpresa)
            If numero > 0 Then
                Dim Exception As New ExceptionLogicaNegocio
                Dim [error] As New ErrorLogicaNegocio

                [error].Descripcion = String.Format(My.Resources.DescripcionErrores.EmpresaExisteEnEstudio, IdEmpresa)
                Exception.agregarError([error])
                Throw Exception
            End If


            ' The transaction is opened only after both reference counts have come back as zero.
            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Try
                dataBase.BeginTran()
                daoEmpresa.EliminarEmpresa(IdEmpresa, dataBase)
                dataBase.CommitTran()
            Catch ex As Exception
                dataBase.RollbackTran()
                Throw ex
            Finally
                dataBase.Close()
            End Try

        End Sub
        ''' <summary>
        ''' Writes the new method straight through the DAO, with no transaction and without the
        ''' in-study check that GuardarEmpresa applies when the method changes.
        ''' </summary>
        Public Sub ActualizarMetodo(ByVal IdEmpresa As Integer, ByVal idMetodo As Integer)
            Dim daoEmpresa As IDaoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEmpresa)
            daoEmpresa.ActualizarMetodo(IdEmpresa, idMetodo)
        End Sub
        ''' <summary>
        ''' Retorna todos los sectores economicos
        ''' </summary>
        ''' <returns>dataset con los sectores cargados</returns>
        Public Function ConsultarSectorEconomico() As DsSectorEconomico
            Dim daoSector As IDaoSectorEconomico = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoSectorEconomico)
            Return daoSector.ConsultarSectorEconomico()

        End Function

        ''' <summary>
        ''' guarda el sector economico y genera una exepcion cuando se esta ingresando uno
        ''' <br>repetido</br>
        ''' </summary>
        ''' <param name="sectorE">Dataset con los datos del sector a guardar</param>
        Public Sub GuardarSectorEconomico(ByVal sectorE As DsSectorEconomico)
            Dim daoSector As IDaoSectorEconomico = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoSectorEconomico)
            Dim dataBase As IDataBase

            ' Sector names must be unique: a stored sector with the same name is accepted only if
            ' it has the same idSector, which lets an existing sector be saved again under its own
            ' name.
            Dim sectores As DsSectorEconomico.TblSectorEconomicoDataTable = daoSector.ObtenerSectorEPorNombre(sectorE.TblSectorEconomico(0).nombreSector)

            If (sectores.Count > 0) Then
                If sectores(0).idSector <> sectorE.TblSectorEconomico(0).idSector Then
                    Dim excepcion As New ExceptionLogicaNegocio
                    Dim [error] As New ErrorLogicaNegocio
                    [error].Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorSectorERepetidoPorNombre, sectorE.TblSectorEconomico(0).nombreSector)
                    excepcion.agregarError([error])
                    Throw excepcion
                End If
            End If

            ' Database work begins only after the name check has passed.
            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Try
                dataBase.BeginTran()
                Dim idSectorE As Long = daoSector.GuardarSectorEconomico(sectorE, dataBase)
                dataBase.CommitTran()
            Catch ex As Exception
                dataBase.RollbackTran()
                Throw ex
            Finally
                dataBase.Close()
            End Try
        End Sub

        Public Function CargarSectorEconomico(ByVal idSectorE As Integer) As DsSectorEconomico
            Dim daoSector As IDaoSectorEconomico = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoSectorEconomico)
            Return daoSector.CargarSectorEconomico(idSectorE)
        End Function

        ''' <summary>
        ''' Retorna el o los tipos de empresas teniendo en cuenta si el id suministrado
        ''' tiene informacion de algun tipo de de empresa
        ''' </summary>
        ''' <param name="idTipoEmpresa">Identificador del tipo de empresa</param>
        ''' <returns>Dataset con el o los tipos de empresa cargado(s)
        ''' </returns>
        Public Function ConsultarTipoEmpresasPoridTipoEmpresa(ByVal idTipoEmpresa As Integer) As DsTipoEmpresa
            Dim daoTipoEmpresa As IDaoTipoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoTipoEmpresa)
            Return daoTipoEmpresa.ConsultarTipoEmpresasPoridTipoEmpresa(idTipoEmpresa)
        End Function

        ''' <summary>
        ''' Consulta los tipos de emrpesa existentes
        ''' </summary>
        ''' <returns>Dsatset con la lista de tipos empresa</returns>
        Public Function ConsultarTipoEmpresa() As DsTipoEmpresa
            Dim daoTipoEmpresa As IDaoTipoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoTipoEmpresa)
            Return daoTipoEmpresa.ConsultarTipoEmpresa()
        End Function

        ''' <summary>
        ''' Guarda un tipo de empresa
        ''' </summary>
        ''' <param name="tipoE">Dataset con los datos del tipo de empresa</param>
        Public Sub GuardarTipoEmpresa(ByVal tipoE As DsTipoEmpresa)
            Dim dataBase As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim daoTipoEmpresa As IDaoTipoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoTipoEmpresa)
            ' ObtenerTipoEmpresaPorNombre returns True when the name is free or already belongs to
            ' this same type, so False means another type already uses the name.
            If Not ObtenerTipoEmpresaPorNombre(tipoE) Then
                Dim excepcion As New ExceptionLogicaNegocio
                Dim [error] As New ErrorLogicaNegocio
                [error].Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorTipoEmpresaRepetido, tipoE.TblTipoEmpresa(0).nombreTipoEmpresa)
                excepcion.agregarError([error])
                Throw excepcion
            End If

            Try
                dataBase.BeginTran()
                Dim idTipoEmpresa As Integer = daoTipoEmpresa.GuardarTipoEmpresa(tipoE, dataBase)
                dataBase.CommitTran()
            Catch ex As Exception
                dataBase.RollbackTran()
                Throw ex
            Finally
                dataBase.Close()
            End Try

        End Sub

        ''' <summary>
        '''   Verifica si ya se encuentra guardado un tipo de empresas
        '''   con el suministrado.
        ''' </summary>
        ''' <param name="tipoE">Dataset con el tipo de empresa</param>
        ''' <returns>True si la tipo empresa no existe, false en caso contrario.</returns>
        Private Function ObtenerTipoEmpresaPorNombre(ByVal tipoE As DsTipoEmpresa) As Boolean

            Dim daoTipoE As IDaoTipoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoTipoEmpresa)
            ' Looks up types by the incoming name and compares only the first match's id; e.g. a
            ' new type with id 0 named A while stored A has id 4 yields False, while saving type 4
            ' again as A, or a name with no match, yields True.
            Dim tipoEmpresas As DsTipoEmpresa = daoTipoE.ConsultarTipoEmpresasPornombreTipoEmpresa(tipoE.TblTipoEmpresa(0).nombreTipoEmpresa)

            If tipoEmpresas.TblTipoEmpresa.Count > 0 Then
                If (tipoEmpresas.TblTipoEmpresa(0).idTipoEmpresa <> tipoE.TblTipoEmpresa(0).idTipoEmpresa) Then
                    Return False
                End If
            Else
                Return True
            End If

            Return True

        End Function


        ''' <summary>
        ''' Obtiene el nombre del método relacionado a una empresa
        ''' </summary>
        ''' <param name="IdEmpresa">identificador de la empresa</param>
        ''' <returns>Dataset con la información del método</returns>
        Public Function ObtenerNombreMetodoPorIdEmpresa(ByVal IdEmpresa As Integer) As DsEmpresa
            Dim daoEmpresa As IDaoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEmpresa)
            Return daoEmpresa.ObtenerNombreMetodoPorIdEmpresa(IdEmpresa)
        End Function
        ''' <summary>
        ''' Consulta la empresa E1
        ''' </summary>
        ''' <returns>Retorna el dataset con los datos de la empresa E1. Si no hay empresa E1 el dataset esta vacio.</returns>
        Public Function ConsultarEmpresaE1() As DsEmpresa
            Dim daoEmpresa As IDaoEmpresa = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoEmpresa)
            Return daoEmpresa.ConsultarEmpresaE1()
        End Function
    End Class
End Namespace
