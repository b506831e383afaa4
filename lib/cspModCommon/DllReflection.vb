Namespace cspModCommon

    Partial Public Module modCommon

        ''' <summary>Loads a module of the suite (a dll or exe next to the program) and returns a new instance of its class.</summary>
        Public Function DllReflection(FileName As String, ClassName As String) As Object
            Dim asm = Reflection.Assembly.LoadFrom(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, FileName))
            Return Activator.CreateInstance(asm.GetTypes().First(Function(t) t.Name = ClassName))
        End Function

    End Module

End Namespace
