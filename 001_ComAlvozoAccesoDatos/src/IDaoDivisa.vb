' Declares currency lookups by company, id, name, or code and company, plus a save that runs
' against a caller-supplied IDataBase and returns an Integer.
Imports Com.Alvozo.LogicaNegocio

Public Interface IDaoDivisa
    Function ConsultarDivisasPorIdEmpresa(ByVal idEmpresa As Integer) As DsDivisa
    Function ConsultarDivisasPorIdDivisa(ByVal IdDivisa As Integer) As DsDivisa
    Function ObtenerDivisaPorNombre(ByVal divisa As DsDivisa) As DsDivisa
    Function GuardarDivisa(ByVal divisa As DsDivisa, ByVal db As IDataBase) As Integer
    Function ObtenerDivisaPorCodigoYEmpresa(ByVal divisa As DsDivisa) As DsDivisa
End Interface
