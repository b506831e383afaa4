' Defines an image-returning delegate keyed by a string, and a view contract that receives its
' controller, loads single or historical records, clears by id and shows chart info.
Imports cspModels
Imports cspModCommon

Public Delegate Function SignImageDelegate(signAuto As String) As Image

Public Interface IPsyEmerTreat
    Sub SetController(controller As PsyEmerTreatController)
    Sub LoadData(pet As SsPetModel)
    Sub Clear(id As String)
    Sub LoadHistory(pets As List(Of SsPetModel))
    Sub SetChartInfo(info As ChartInfo)
End Interface
