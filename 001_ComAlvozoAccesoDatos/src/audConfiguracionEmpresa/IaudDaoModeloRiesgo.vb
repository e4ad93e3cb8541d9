' Declares access to DsModeloRiesgo sets and to the DsCategoriaRiesgo categories linked to a
' model, for a company and, in the planning variants, for a fiscal year and planning module; save,
' delete and one internal category read take the caller's IDataBase.
Imports Com.Alvozo.LogicaNegocio

Namespace audConfiguracionEmpresa

Public Interface IaudDaoModeloRiesgo
    Function ConsultarOpcionesModelosRiesgoParaEmpresa(ByVal idEmpresa As Integer) As DsModeloRiesgo
    ''' <summary>
    ''' Takes the set and a single Boolean flag, with no IDataBase.
    ''' </summary>
    Sub GuardarSeleccionModeloRiesgo(ByVal modelo As DsModeloRiesgo, ByVal seleccion As Boolean)
    Function ContarModeloRiesgoEnCategoriaRiesgo(ByVal idModeloRiesgo As Integer) As Integer
    Sub EliminarModeloRiesgo(ByVal idModeloRiesgo As Integer, ByVal db As IDataBase)
    Function ConsultarModeloRiesgoPorIdModelo(ByVal IdModeloRiesgo As Integer) As DsModeloRiesgo
    Function ConsultarCategoriasAsociadasAModeloDeRiesgo(ByVal idModRiesgo As Integer, ByVal idEmpresa As Integer) As DsCategoriaRiesgo
    ''' <summary>
    ''' Same keys as ConsultarCategoriasAsociadasAModeloDeRiesgo plus the caller's IDataBase, so it
    ''' can run on a database object the caller already uses.
    ''' </summary>
    Function ConsultarCategoriasAsociadasAModeloDeRiesgoInterna(ByVal idModRiesgo As Integer, ByVal idEmpresa As Integer, ByVal db As IDataBase) As DsCategoriaRiesgo
    Function ConsultarModeloRiesgoPorNombreModalidadAndIdEmpresa(ByVal nombreModalidad As String, ByVal idEmpresa As Integer) As DsModeloRiesgo
    Function ConsultarModeloPoridEmpresaAndCodigo(ByVal idEmpresa As Integer, ByVal codigo As String) As DsModeloRiesgo
    Function GuardarModeloRiesgo(ByVal modeloRiesgo As DsModeloRiesgo, ByVal db As IDataBase) As Integer
    ''' <summary>
    ''' Its parameters omit ByVal, which is the default, so they pass by value like the others;
    ''' idCategoria is an optional String, as in EliminarCategoriaRiesgoSeleccionada.
    ''' </summary>
    Function ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacion(idEmpresa As Integer, annofiscal As Integer, moduloPlaneacion As Integer, Optional idCategoria As String = "") As DsCategoriaRiesgo
    ''' <summary>
    ''' Takes the three planning keys but no optional category.
    ''' </summary>
    Function ConsultarCategoriasAsociadasAModeloDeRiesgoPlaneacionInterna(idEmpresa As Integer, annofiscal As Integer, moduloPlaneacion As Integer) As DsCategoriaRiesgo
    Function ConsultarOpcionesModelosRiesgoParaEmpresaPlaneacion(idEmpresa As Integer, annoFiscal As Integer, moduloPlaneacion As Integer) As DsModeloRiesgo
End Interface
End Namespace
