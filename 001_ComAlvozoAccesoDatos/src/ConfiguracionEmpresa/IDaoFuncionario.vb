' Declares data access for staff members, returning DsFuncionario datasets looked up by id,
' position, company, area, name, code or e-mail id. It also declares alert reads and deletes that
' use DsAlerta. GuardarFuncionario, EliminarFuncionario, ConsultarAlertasPorIdFuncionario and
' EliminarAlerta take the caller's IDataBase, so an alert read can use the same database object as
' those writes.
Imports System.Data.Common
Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionEmpresa
    'Indica que el objeto <c>Funcionario</c>
    Public Interface IDaoFuncionario

        'Guarda un objeto <c>Funcionario</c>
        'Recibe el objeto <c>Funcionario</c> que se quiere guardar
        'Retorna el id para el registro
        Function GuardarFuncionario(ByVal funcionario As DsFuncionario, ByVal db As IDataBase) As Integer

        Function ConsultarFuncionarioPoridFuncionario(ByVal idFuncionario As Integer) As DsFuncionario

        ''' <summary>
        ''' Takes the same single idCargo argument as ConsultarFuncionariosPorIdCargo, and both
        ''' return DsFuncionario.
        ''' </summary>
        Function ConsultarFuncionarioPoridCargo(ByVal idCargo As Integer) As DsFuncionario

        Function ConsultarFuncionarioPoridEmpresa(ByVal idEmpresa As Integer) As DsFuncionario
        Function ConsultarFuncionarioPoridEmpresaConCorreos(ByVal idEmpresa As Integer) As DsFuncionario

        Function ConsultarFuncionarioPornombreFuncionarioAndidEmpresa(ByVal nombreFuncionario As String,
                                                                      ByVal idEmpresa As Integer) As DsFuncionario
        ''' <summary>
        ''' Has the same signature as the preceding name-and-company lookup, but is a distinct
        ''' member named for the save path.
        ''' </summary>
        Function ConsultarFuncionarioPornombreFuncionarioAndidEmpresaParaGuardar(ByVal nombreFuncionario As String,
                                                                      ByVal idEmpresa As Integer) As DsFuncionario
        Function ContarFuncionarioEnCorreo(ByVal id As Integer) As Integer

        ''' <summary>
        ''' The supervisor and executor counts take the same staff id and return separate Integer
        ''' counts, one per role.
        ''' </summary>
        Function ContarFuncionarioSupervisorEnAccionTratamiento(ByVal idFuncionario As Integer) As Integer

        Function ContarFuncionarioEjecutorEnAccionTratamiento(ByVal idFuncionario As Integer) As Integer

        Sub EliminarFuncionario(ByVal id As Integer, ByVal db As IDataBase)

        Function ObtenerNombreFuncionarioPoridCorreo(ByVal idCorreo As Integer) As DsFuncionario
        Function ConsultarFuncionariosPorIdCargo(ByVal idCargo As Integer) As DsFuncionario

        Function ConsultarFuncionarioPorCodigoFuncionarioAndidEmpresa(ByVal codigoFuncionario As String, ByVal idEmpresa As Integer) As DsFuncionario
        Function ConsultarAlertasPorIdFuncionario(ByVal id As Integer, ByVal db As IDataBase) As DsAlerta
        ''' <summary>
        ''' Deletes by the alert-link id, not by staff id, using the caller's IDataBase.
        ''' </summary>
        Sub EliminarAlerta(ByVal idAlertaFuncionario As Integer, ByVal db As IDataBase)

        Function ConsultarFuncionariosPorArea(ByVal idArea As Integer) As DsFuncionario
    End Interface

End Namespace
