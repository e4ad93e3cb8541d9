' Declares data access for a staff member's e-mail addresses, returned as DsCorreo. It also
' declares a separate group of company contact operations that work with plain text fields and
' untyped DataSet results.
Imports System.Data.Common
Imports Com.Alvozo.LogicaNegocio

Namespace ConfiguracionEmpresa
    'Indica que el objeto <c>Correo</c>
    Public Interface IDaoCorreo

        'Guarda un objeto <c>Correo</c>
        'Recibe el objeto <c>Correo</c> que se quiere guardar
        'Retorna el id para el registro
        Function GuardarCorreo(ByVal correo As DsCorreo, ByVal db As IDataBase) As Integer

        Function ConsultarCorreoPoridCorreo(ByVal idCorreo As Integer) As DsCorreo
        function ConsultarCorreoPoridFuncionario(byval idFuncionario as Integer) as DsCorreo

        Function ConsultarCorreoPordireccionCorreoAndidFuncionario(ByVal direccionCorreo As String _
                                                                   , ByVal idFuncionario As Integer) As DsCorreo

        Sub EliminarCorreo(ByVal id As Integer, ByVal db As IDataBase)
        ''' <summary>
        ''' Contact writes take the name, phones and position as separate strings and return an
        ''' Integer, and unlike GuardarCorreo they get no IDataBase.
        ''' </summary>
        Function AgregaContacto(ByVal idEmpresa As Integer, ByVal Contacto As String, ByVal Telefonos As String, ByVal Cargo As String) As Integer
        Function ActualizaContacto(ByVal id As Integer, ByVal Contacto As String, ByVal Telefonos As String, ByVal Cargo As String) As Integer
        Function EliminaContacto(ByVal id As Integer) As Integer
        ''' <summary>
        ''' Contact lookups return a plain DataSet rather than a typed one, so callers read its
        ''' tables and columns without typed accessors.
        ''' </summary>
        Function ConsultaContactoPorEmpresa(ByVal idEmpresa As Integer) As DataSet
        Function ConsultaContactoPorContacto(ByVal id As Integer) As DataSet
    End Interface
End Namespace
