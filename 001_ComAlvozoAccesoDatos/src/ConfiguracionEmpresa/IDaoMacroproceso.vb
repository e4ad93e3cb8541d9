Imports System.Data.Common
Imports Com.Alvozo.LogicaNegocio


Namespace ConfiguracionEmpresa
    'Indica que el objeto <c>macroproceso</c>
    Public Interface IDaoMacroproceso

        Function ConsultarMacroprocesosPoridEmpresa(ByVal idEmpresa As Integer) As DsMacroproceso



        'Guarda un objeto <c>macroproceso</c>
        'Recibe el objeto <c>macroproceso</c> que se quiere guardar
        'Retorna el id para el registro
        Function GuardarMacroproceso(ByVal macroproceso As DsMacroproceso, ByVal db As IDataBase) As Integer

        Function ConsultarMacroprocesosPoridMacroproceso(ByVal IdMacroproceso As Integer) As DsMacroproceso

        Sub EliminarMacroproceso(ByVal IdMacroproceso As Integer, ByVal db As IDataBase)

        ''' <summary>
        ''' Takes idEmpresa before the description String.
        ''' </summary>
        Function ConsultarMacroprocesosPoridEmpresaAnddescripcionMacroproceso(ByVal idEmpresa As Integer, ByVal descripcionMacroproceso As String) As DsMacroproceso

        Function ContarMacroprocesoEnEstudio(ByVal id As Integer) As Integer

        ''' <summary>
        ''' Declared without an As clause, so it returns Object. Like GuardarMacroproceso, it takes
        ''' the caller's IDataBase.
        ''' </summary>
        Function ActualizarTipoMacroproceso(ByVal macroproceso As DsMacroproceso, ByVal db As IDataBase)

    End Interface
End Namespace
