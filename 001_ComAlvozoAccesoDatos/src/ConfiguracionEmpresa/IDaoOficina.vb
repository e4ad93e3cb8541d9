' Declares data access for offices, returning DsOficina datasets looked up by area, zone, office
' id, name or code. GuardarOficina, EliminarOficina and
' ConsultarExistenciaDeOficinaFicticiaPorIdArea take the caller's IDataBase, and the other lookups
' do not.
Imports System.Data.Common
Imports Com.Alvozo.LogicaNegocio
Namespace ConfiguracionEmpresa
    'Indica que el objeto <c>Oficina</c>
    Public Interface IDaoOficina
    
    
        Function ConsultarOficinasPoridArea(ByVal idArea As Integer) As DsOficina

    

        'Guarda un objeto <c>Oficina</c> 
        'Recibe el objeto <c>Oficina</c> que se quiere guardar
        'Retorna el id para el registro
        Function GuardarOficina(ByVal oficina As DsOficina,ByVal db as IDataBase) As Integer

        Function ConsultarOficinaPoridZonaAndidAreaAndnombreOficina(ByVal IdZona As Integer _
                                                                    , ByVal idArea As Integer, ByVal nombreOficina As String) As DsOficina

        Function ConsultarOficinaPoridOficina(ByVal idOficina As Integer) As DsOficina

        Sub EliminarOficina(ByVal id As Integer, ByVal db As IDataBase)

        Function ConsultarOficinaPoridOficinaAndPoridArea(ByVal idOficina As Integer, ByVal idArea As Integer) As DsOficina
        Function ConsultarOficinaPornombreOficinaAndPoridArea(ByVal nombre As String, ByVal idArea As Integer) As DsOficina

        Function ConsultarOficinaPoridAreaAndCodigo(ByVal idArea As Integer, ByVal codigo As String) As DsOficina

        ''' <summary>
        ''' Takes an IDataBase, so the check for a fictitious office in an area can run on the same
        ''' database object the caller passes to its writes.
        ''' </summary>
        Function ConsultarExistenciaDeOficinaFicticiaPorIdArea(ByVal idArea As Integer,ByVal db as IDataBase) As DsOficina

        ''' <summary>
        ''' This member is kept separate from ConsultarOficinasPoridArea, though both take only the
        ''' area id.
        ''' </summary>
        Function ConsultarOficinasRealesYFicticiasPorIdArea(ByVal idArea As Integer) As DsOficina

        Function ContarOficinaEnEstudioOficina(ByVal id As Integer) As Integer

        ''' <summary>
        ''' Returns a DsOficina carrying office and area data for one office id.
        ''' </summary>
        Function ConsultarDatosOficinaAndArea(ByVal idOficina As Integer) As DsOficina
    End Interface
End Namespace
