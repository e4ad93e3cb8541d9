' Lists the possible states; EnProceso is an alias with EnEstudio's value 2.
Namespace MaquinaDeEstados
Public Enum EstadoPosible
    Indefinido = 0
    Pendiente = 1
    EnEstudio = 2
    Terminado = 3
    EnProceso = EnEstudio
End Enum
End Namespace
