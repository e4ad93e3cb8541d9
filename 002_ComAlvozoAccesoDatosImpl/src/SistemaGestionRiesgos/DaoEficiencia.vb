Namespace SistemaGestionRiesgos

    ''' <summary>
    ''' Scales of the cost and the benefit of the controls (Costo, Beneficio) and the efficiency that
    ''' each pair of them gives (Eficiencia).
    ''' </summary>
    Public Class DaoEficiencia
        Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEficiencia

        ''' <summary>
        ''' Shared by the three queries, it fills the given table from a fresh connection that is
        ''' closed in Finally. It returns that table's DataSet cast to DsEficiencia, so the table
        ''' passed in must belong to a DsEficiencia.
        ''' </summary>
        Private Function Consultar(ByVal tabla As DataTable, ByVal sql As String, ByVal params() As CmdParameter) As DsEficiencia
            Dim db As IDataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)
            Dim ds As New DataSet
            Try
                db.ExecuteQuery(ds, sql, CommandType.Text, params)
            Finally
                db.Close()
            End Try
            tabla.Merge(ds.Tables(0))
            Return CType(tabla.DataSet, DsEficiencia)
        End Function

        Public Function ConsultarCostoControles() As DsEficiencia Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEficiencia.ConsultarCostoControles
            Dim eficiencia As New DsEficiencia
            ' An empty parameter array is passed because the query has no placeholders; rows come
            ' ordered by id.
            Return Consultar(eficiencia.TblCosto, "SELECT idCosto, significadoCosto FROM Costo ORDER BY idCosto", New CmdParameter() {})
        End Function

        Public Function ConsultarBeneficioControles() As DsEficiencia Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEficiencia.ConsultarBeneficioControles
            Dim eficiencia As New DsEficiencia
            Return Consultar(eficiencia.TblBeneficio, "SELECT idBeneficio, significadoBeneficio FROM Beneficio ORDER BY idBeneficio", New CmdParameter() {})
        End Function

        ''' <summary>
        ''' Looks up one cell of the benefit-cost matrix: with idBeneficio 2 and idCosto 1, only the
        ''' Eficiencia row holding both ids matches. A pair not stored in Eficiencia gives an empty
        ''' TblEficiencia rather than an error.
        ''' </summary>
        Public Function ConsultarRelacionBeneficioCosto(ByVal idBeneficio As Integer, ByVal idCosto As Integer) As DsEficiencia Implements Com.Alvozo.AccesoDatos.SistemaGestionRiesgos.IDaoEficiencia.ConsultarRelacionBeneficioCosto
            Dim params() As CmdParameter = New CmdParameter(1) {}
            params(0) = New CmdParameter("@idBeneficio", idBeneficio)
            params(1) = New CmdParameter("@idCosto", idCosto)
            Dim eficiencia As New DsEficiencia
            Return Consultar(eficiencia.TblEficiencia, "SELECT relacionBeneficioCosto FROM Eficiencia WHERE idBeneficio = @idBeneficio AND idCosto = @idCosto", params)
        End Function

    End Class
End Namespace
