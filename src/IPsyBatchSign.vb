' Contract for a view that raises search and sign events, exposes a date range and the checked
' items and selected therapy models, and displays models passed to LoadList.
Imports cspModels
Imports cspModCommon

Public Interface IPsyBatchSign
    Event OnSearch()
    Event OnSign()
    Property GetSignImage As SignImageDelegate
    Property StartDate As Date
    Property EndDate As Date
    Property SearchPanelVisible As Boolean
    ReadOnly Property IsSigned As Boolean
    ReadOnly Property CheckedItems As String()
    ReadOnly Property SelectedModels As List(Of PsySingleTherapyModel)

    Sub LoadList(models As IEnumerable(Of PsySingleTherapyModel))
End Interface
