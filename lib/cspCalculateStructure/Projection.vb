Namespace cspCalculateStructure
    ''' <summary>A function from one value to another, e.g. a display format of a stored field.</summary>
    Public Delegate Function Projection(Of In TIn, Out TOut)(ByVal value As TIn) As TOut
End Namespace
