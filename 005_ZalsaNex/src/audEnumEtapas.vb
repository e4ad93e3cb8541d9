Namespace Global.Com.Alvozo.LogicaNegocio.[Enum]

    ''' <summary>
    ''' Etapas de una auditoría, que las páginas pasan como nivel del menú a EncabezadoAudap.CargarMenu
    ''' (el número de la etapa; el menú se carga con todos sus niveles).
    ''' </summary>
    Public Enum audEnumEtapas
        DiseñoControlInterno = 5
    End Enum

End Namespace
