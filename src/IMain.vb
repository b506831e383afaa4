' Declares three parameterless clear operations for implementers, with no call order defined here.
Imports cspModels

Public Interface IMain
    Sub Clear_IB()
    Sub Clear_Sub()
    Sub Clear_Data()
End Interface
