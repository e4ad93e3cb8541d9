' Declares data access for positions, returning DsCargo datasets looked up by position id, area,
' company, name or code. Only GuardarCargo and EliminarCargo take the caller's IDataBase, while
' the lookups and the Integer count take plain ids or text.
Imports System.Data.Common
Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionEmpresa
    'Indica que el objeto <c>Cargo</c>
    Public Interface IDaoCargo

        'Guarda un objeto <c>Cargo</c> 
        'Recibe el objeto <c>Cargo</c> que se quiere guardar
        'Retorna el id para el registro
        Function GuardarCargo(ByVal cargo As DsCargo, ByVal db As IDataBase) As Integer

        Function ConsultarCargoPoridCargo(ByVal idCargo As Integer) As DsCargo

        ''' <summary>
        ''' Both text filters are Optional, so a call that passes only idArea is valid.
        ''' </summary>
        Function ConsultarCargoPoridArea(ByVal idArea As Integer, Optional BuscarCargoporid As String = "", Optional BuscarCargoporDescripcion As String = "") As DsCargo

        Function ConsultarCargoPoridEmpresaAndidAreaAndnombreCargo(ByVal idEmpresa As Integer, ByVal idArea As Integer _
                                                                   , ByVal nombreCargo As String) As DsCargo

        ''' <summary>
        ''' Takes the same two Optional text filters as the area lookup, here scoped by company
        ''' instead.
        ''' </summary>
        Function ConsultarCargoPoridEmpresa(ByVal idEmpresa As Integer, Optional ByVal BuscarCargoporid As String = "",
                                             Optional ByVal BuscarCargoporDescripcion As String = "") As DsCargo

        Sub EliminarCargo(ByVal id As Integer, ByVal db As IDataBase)

        Function ContarCargoEnFuncionario(ByVal id As Integer) As Integer

        Function ConsultarCargoPoridCargoAndidEmpresa(ByVal idcargo As Integer, ByVal idEmpresa As Integer) As DsCargo
        ''' <summary>
        ''' Despite the Area wording in its name, this returns DsCargo rows matched by name and
        ''' company id.
        ''' </summary>
        Function ConsultarAreaOrganizacionalPornombreCargoAndPoridEmpresa(ByVal nombre As String, ByVal idEmpresa As Integer) As DsCargo

        Function ConsultarCargoPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsCargo
    End Interface
End Namespace
