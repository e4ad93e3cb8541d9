' Niveles de menú que las páginas pasan por nombre a EncabezadoAudap.CargarMenu y
' CargarMenuPlaneacionAnual*: el menú se carga hasta ese nivel de profundidad, como las
' páginas vecinas que pasan 8 (todos los niveles).

Public Enum TipoMenu
    Grid = 8
End Enum

Public Enum E_TabMenu
    Sitios = 8
    Reportes = 8
End Enum

Public Enum audEtapas
    Ejecucion = 8
End Enum

Public Enum Ambientes
    AdministracionEmpresa = 8
End Enum

Public Enum etunidadMedida
    cuestionario_abierto = 8
End Enum
