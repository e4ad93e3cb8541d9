Imports Com.Alvozo.LogicaNegocio
Imports Com.Alvozo.AccesoDatos
Imports Com.Alvozo.AccesoDatos.ConfiguracionElementoSGR

Namespace GestorConfiguracion

    ''' <summary>
    ''' Holds no state of its own. Every method fetches its DAO from LocalizadorAccesoDatos on each
    ''' call, so the single shared instance only groups the operations.
    ''' </summary>
    Public Class GestorCostoControl
        Private Shared instance As GestorCostoControl = Nothing
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Created on the first call and reused after that.
        ''' </summary>
        Public Shared Function getInstance() As GestorCostoControl
            If IsNothing(instance) Then
                instance = New GestorCostoControl()
            End If
            Return instance
        End Function

        ''' <summary>
        '''   Consulta los datos de costos de control
        ''' </summary>
        ''' <returns>Datset con los datos de costos de control</returns>
        Public Function ConsultarCostoControles() As DsCostoControl
            Dim daoCostoControl As IDaoCostoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCostoControl)
            Return daoCostoControl.ConsultarCostoControles()
        End Function

        Public Function ConsultarDatosCostoControl(ByVal idFactorCostoControl As Integer) As DsCostoControl
            Dim daoCostoControl As IDaoCostoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCostoControl)
            Return daoCostoControl.ConsultarDatosCostoControl(idFactorCostoControl)
        End Function

        ''' <summary>
        '''   No puede excluir un rango que ya existe
        ''' </summary>
        Private Function ObtenerRangoCosto(ByVal costo As DsCostoControl, ByVal idFactorCostoControl As Integer) As Boolean
            ' Returns False only when a stored row with the same company, start and end belongs to
            ' another idFactorCostoControl. A match with the same idFactorCostoControl counts as
            ' the row being edited and passes. No match passes too.
            Dim daoCosto As IDaoCostoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCostoControl)

            ' Only row 0 of the dataset is read. Any other rows in it are not checked.
            Dim resultado As DsCostoControl = daoCosto.ConsultarRangoCostoControlPoridEmpresaAndValorInicialAndValorFinal(costo.TblCostoControl(0).idEmpresa, _
                                                                                                                          costo.TblCostoControl(0).valorInicial, _
                                                                                                                          costo.TblCostoControl(0).valorFinal)

            If (resultado.TblCostoControl.Count > 0) Then
                If (resultado.TblCostoControl(0).idFactorCostoControl <> costo.TblCostoControl(0).idFactorCostoControl) Then
                    Return False
                Else
                    Return True
                End If
            End If

            Return True

        End Function

        ''' <summary>
        '''   Retorna todos los rangos cargados previamente
        ''' </summary>
        ''' <returns>Dataset con los rangos de costo</returns>
        Public Function ConsultarRangos(ByVal idEmpresa As Int32) As DsCostoControl
            Dim daoCosto As IDaoCostoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCostoControl)
            Return daoCosto.ConsultarRangoCostoControlPoridEmpresa(idEmpresa)

        End Function

        ''' <summary>
        '''   Valida que el rango de costos no
        ''' <br> Exista mas de uno para la misma empresa</br>
        ''' </summary>
        ''' <param name="costo">Objeto dataset de costo control</param>
        ''' <returns>retorna true si el rango es correcto</returns>
        Private Function validarRango(ByVal costo As DsCostoControl) As Boolean

            ' Rejects the new range when it overlaps any other stored range of the same company,
            ' shared ends included. With a stored range 0–100, a new range 100–150 fails and 150–200
            ' passes. The stored row with the same idFactorCostoControl is skipped. A company with
            ' no stored ranges always passes.
            Dim rangos As DsCostoControl = ConsultarRangos(costo.TblCostoControl(0).idEmpresa)

            For Each rango As DsCostoControl.TblCostoControlRow In rangos.TblCostoControl
                If rango.idFactorCostoControl <> costo.TblCostoControl(0).idFactorCostoControl AndAlso _
                   rango.valorInicial <= costo.TblCostoControl(0).valorFinal AndAlso rango.valorFinal >= costo.TblCostoControl(0).valorInicial Then
                    Return False
                End If
            Next
            Return True

        End Function

        ''' <summary>
        '''   Agrega un nuevo costo de control
        ''' </summary>
        ''' <param name="costo">Dataset con los datos del nuevo costo de control</param>
        Public Sub GuardarCostoControl(ByVal costo As DsCostoControl)
            Dim daoCostoControl As IDaoCostoControl
            Dim dataBase As IDataBase

            ' Both ends are converted to Int32 before they are compared. The start must be
            ' strictly below the end, so 10–10 fails and 10–11 passes.
            Dim valIncial As Int32 = Convert.ToInt32(costo.TblCostoControl(0).valorInicial)
            Dim valFinal As Int32 = Convert.ToInt32(costo.TblCostoControl(0).valorFinal)

            If valIncial > valFinal Or valIncial = valFinal Then
                Dim excepcion As New ExceptionLogicaNegocio
                Dim [error] As New ErrorLogicaNegocio
                [error].Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorValInicialMayorqValFinal, valIncial, valFinal)
                excepcion.agregarError([error])
                Throw excepcion
            End If

            ' All three checks run before a connection is taken, so a rejected range never starts
            ' a transaction. The cheap bounds check runs first and the two database lookups run
            ' after it.
            If (ObtenerRangoCosto(costo, costo.TblCostoControl(0).idFactorCostoControl) = False) Then
                Dim excepcion As New ExceptionLogicaNegocio
                Dim [error] As New ErrorLogicaNegocio
                [error].Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorRangoRepetido, costo.TblCostoControl(0).valorInicial, costo.TblCostoControl(0).valorFinal)
                excepcion.agregarError([error])
                Throw excepcion
            End If

            If Not validarRango(costo) Then
                Dim excepcion As New ExceptionLogicaNegocio
                Dim [error] As New ErrorLogicaNegocio
                [error].Descripcion = String.Format(My.Resources.DescripcionErrores.ErrorRangoNoValido, costo.TblCostoControl(0).valorInicial, costo.TblCostoControl(0).valorFinal)
                excepcion.agregarError([error])
                Throw excepcion
            End If

            dataBase = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DataBase)

            daoCostoControl = LocalizadorAccesoDatos.ObtenerServicio(LocalizadorAccesoDatos.DaoCostoControl)

            Try

                ' The save has its own transaction. Any error rolls it back and is thrown again,
                ' and the connection is closed on both paths.
                dataBase.BeginTran()
                daoCostoControl.GuardarRangoCostoControl(costo, dataBase)
                dataBase.CommitTran()

            Catch ex As Exception
                dataBase.RollbackTran()
                Throw ex
            Finally
                dataBase.Close()
            End Try

        End Sub

    End Class
End Namespace
