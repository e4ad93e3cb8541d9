' Reads and writes the links between a risk model and risk categories, stored one row per pair in
' ModeloCategoria. The two query methods get their own database service from
' LocalizadorAccesoDatos. They run a parameterized SELECT and merge the first result table into a
' new DsModeloCategoria. The insert and delete methods take the IDataBase from the caller, so they
' run on whatever connection the caller manages. A typical flow lists unlinked categories, links
' one with EstablecerRelacionModeloCategoria, and removes a link by its own idModeloCategoria.
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.LogicaNegocio

Namespace audConfiguracionElementoSGR
    Public Class audDaoModeloCategoria
        Implements Com.Alvozo.AccesoDatos.audConfiguracionElementoSGR.IaudDaoModeloCategoria

        ''' <summary>
        ''' The inner join returns one row per link of the model, carrying the link id together with
        ''' the category's description and detail. A model with no links yields an empty
        ''' TblModeloCategoria rather than Nothing.
        ''' </summary>
        Public Function ConsultarRelacionModeloCategorias(ByVal idModRiesgo As Integer) As DsModeloCategoria Implements Com.Alvozo.AccesoDatos.audConfiguracionElementoSGR.IaudDaoModeloCategoria.ConsultarRelacionModeloCategorias
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim strQuery As String = "SELECT m.idModeloCategoria, c.idCategoriaRiesgo, c.descripcionCategoria, c.detalleCategoria " & _
                "FROM CategoriaRiesgo c, ModeloCategoria m " & _
                "WHERE c.idCategoriaRiesgo = m.idCategoriaRiesgo " & _
                "AND m.idModRiesgo = @idModRiesgo"
            Dim dsModeloCategoria As New DsModeloCategoria
            Dim ds As New DataSet
            Dim args(0) As AccesoDatos.CmdParameter
            args(0) = New AccesoDatos.CmdParameter("@idModRiesgo", idModRiesgo)
            db.ExecuteQuery(ds, strQuery, CommandType.Text, args)

            ' Merge copies the rows into the typed table by column name, so the SQL aliases must
            ' match the typed column names for values to land in the right fields.
            dsModeloCategoria.TblModeloCategoria.Merge(ds.Tables(0))

            Return dsModeloCategoria
        End Function

        ''' <summary>
        ''' Removes one link by its own key, not by model and category. An id that matches nothing
        ''' deletes zero rows and raises nothing here.
        ''' </summary>
        Public Sub EliminarRelacionModeloCategoria(ByVal idModeloCategoria As Integer, ByVal db As IDataBase) Implements Com.Alvozo.AccesoDatos.audConfiguracionElementoSGR.IaudDaoModeloCategoria.EliminarRelacionModeloCategoria

            Dim strQuery As String = "DELETE FROM ModeloCategoria " & _
                                     "WHERE idModeloCategoria = @idModeloCategoria"
            Dim args(0) As AccesoDatos.CmdParameter
            args(0) = New AccesoDatos.CmdParameter("@idModeloCategoria", idModeloCategoria)

            db.ExecuteCommand(strQuery, CommandType.Text, args)

        End Sub

        ''' <summary>
        ''' NOT EXISTS keeps only the company's categories that have no link to this model. For
        ''' example, if the company owns categories 1, 2 and 3 and the model is linked to 2, the
        ''' result is 1 and 3, in id order.
        ''' </summary>
        Public Function ConsultarCategoriasPorEmpresaNoAsociadasAModeloRiesgo(ByVal idEmpresa As Integer, ByVal idModRiesgo As Integer) As DsModeloCategoria Implements Com.Alvozo.AccesoDatos.audConfiguracionElementoSGR.IaudDaoModeloCategoria.ConsultarCategoriasPorEmpresaNoAsociadasAModeloRiesgo

            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            Dim strQuery As String = "SELECT c.* " & _
            "FROM CategoriaRiesgo c " & _
            "WHERE(c.idEmpresa = @idEmpresa) " & _
            "AND NOT EXISTS " & _
            "(select 1  FROM ModeloCategoria m " & _
            "WHERE m.idCategoriaRiesgo = c.idCategoriaRiesgo " & _
            "AND m.idModRiesgo = @idModRiesgo) ORDER BY c.idCategoriaRiesgo"
            Dim dsModeloCategoria As New DsModeloCategoria
            Dim ds As New DataSet
            Dim args(1) As AccesoDatos.CmdParameter
            args(0) = New AccesoDatos.CmdParameter("@idEmpresa", idEmpresa)
            args(1) = New AccesoDatos.CmdParameter("@idModRiesgo", idModRiesgo)
            db.ExecuteQuery(ds, strQuery, CommandType.Text, args)

            ' Because of c.*, every CategoriaRiesgo column comes back, and Merge's default schema
            ' action adds any column the typed table lacks.
            dsModeloCategoria.TblModeloCategoria.Merge(ds.Tables(0))

            Return dsModeloCategoria

        End Function

        ''' <summary>
        ''' Uses only the first row of TblModeloCategoria, so the dataset must hold at least one row
        ''' or the index access throws. SCOPE_IDENTITY in the same batch returns the key generated
        ''' by this insert. The key is written back into that row so the caller's dataset carries
        ''' it, and it is also returned.
        ''' </summary>
        Public Function EstablecerRelacionModeloCategoria(ByVal modeloCategoria As DsModeloCategoria, ByVal db As IDataBase) As Integer Implements Com.Alvozo.AccesoDatos.audConfiguracionElementoSGR.IaudDaoModeloCategoria.EstablecerRelacionModeloCategoria

            Dim strQuery As String
            Dim args(1) As AccesoDatos.CmdParameter
            Dim idModeloCategoria As Integer

            strQuery = "INSERT INTO ModeloCategoria (" & _
                       "	idModRiesgo," & _
                       "	idCategoriaRiesgo) VALUES(" & _
                       "	@idModRiesgo," & _
                       "	@idCategoriaRiesgo); SELECT SCOPE_IDENTITY(); "

            args(0) = New AccesoDatos.CmdParameter("@idModRiesgo", modeloCategoria.TblModeloCategoria(0).idModRiesgo)
            args(1) = New AccesoDatos.CmdParameter("@idCategoriaRiesgo", modeloCategoria.TblModeloCategoria(0).idCategoriaRiesgo)

            ' ExecuteScalar's result is converted to Integer on assignment.
            idModeloCategoria = db.ExecuteScalar(strQuery, CommandType.Text, args)
            modeloCategoria.TblModeloCategoria(0).idModeloCategoria = idModeloCategoria
            Return idModeloCategoria
        End Function

    End Class

End Namespace
