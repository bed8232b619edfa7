' Stand-in for the NanoScript script engine. It compiles the C# script with CodeDom's C# provider
' (mcs under Mono) into one class: the script's own code, each global as a static field and, for
' each registered function, a static method of the same signature that calls the bound object.
Imports System.CodeDom.Compiler
Imports System.Text

Namespace NanoScript

    Public Class ScriptEngine

        Private ReadOnly assemblies As New List(Of String) From {"System.dll"}
        Private ReadOnly namespaces As New List(Of String)
        Private ReadOnly functions As New List(Of KeyValuePair(Of Object, String))
        Private ReadOnly globalTypes As New Dictionary(Of String, Type)
        Private ReadOnly globalValues As New Dictionary(Of String, Object)
        Private code As String = ""
        Private scriptType As Type
        Private instance As Object

        Public ReadOnly Property IsCompiled As Boolean
            Get
                Return instance IsNot Nothing
            End Get
        End Property

        Public Sub References(ByVal dll As String)
            assemblies.Add(dll)
        End Sub

        Public Sub [Using](ByVal name As String)
            namespaces.Add(name)
        End Sub

        Public Sub SetMemberFunction(ByVal target As Object, ByVal name As String)
            functions.Add(New KeyValuePair(Of Object, String)(target, name))
        End Sub

        Public Sub DeclareGlobal(ByVal name As String, ByVal type As Type, ByVal initial As Object)
            globalTypes(name) = type
            GlobalSet(name, initial)
        End Sub

        ' Before the compile the value is kept; after it the running script sees it at once.
        Public Sub GlobalSet(ByVal name As String, ByVal value As Object)
            globalValues(name) = Convert.ChangeType(value, globalTypes(name))
            If scriptType IsNot Nothing Then scriptType.GetField(name).SetValue(Nothing, globalValues(name))
        End Sub

        Public Sub SetCode(ByVal text As String)
            code = text
        End Sub

        Public Sub Compile()
            scriptType = Nothing
            instance = Nothing
            Dim source As New StringBuilder
            For Each name As String In namespaces
                source.AppendLine("using " & name & ";")
            Next
            source.AppendLine("public class Script {")
            source.AppendLine("public static object[] targets;")
            For Each g In globalTypes
                source.AppendLine("public static " & TypeName(g.Value) & " " & g.Key & ";")
            Next
            Dim options As New CompilerParameters(assemblies.ToArray()) With {.GenerateInMemory = True}
            For i As Integer = 0 To functions.Count - 1
                Dim target As Type = functions(i).Key.GetType()
                Dim method = target.GetMethod(functions(i).Value)
                Dim params = method.GetParameters()
                source.AppendLine(String.Format("public static {0} {1}({2}) {{ {3}(({4})targets[{5}]).{1}({6}); }}",
                    TypeName(method.ReturnType), method.Name,
                    String.Join(", ", params.Select(Function(p) TypeName(p.ParameterType) & " @" & p.Name)),
                    If(method.ReturnType Is GetType(Void), "", "return "), TypeName(target), i,
                    String.Join(", ", params.Select(Function(p) "@" & p.Name))))
                If Not options.ReferencedAssemblies.Contains(target.Assembly.Location) Then
                    options.ReferencedAssemblies.Add(target.Assembly.Location)
                End If
            Next
            ' The script's lines and columns are counted from the start of its own text.
            source.AppendLine("#line 1")
            source.AppendLine(code)
            source.AppendLine("}")
            Dim result = New Microsoft.CSharp.CSharpCodeProvider().CompileAssemblyFromSource(options, source.ToString())
            If result.Errors.HasErrors Then Throw New ScriptingContextException(result.Errors)
            scriptType = result.CompiledAssembly.GetType("Script")
            scriptType.GetField("targets").SetValue(Nothing, functions.Select(Function(f) f.Key).ToArray())
            For Each g In globalValues
                scriptType.GetField(g.Key).SetValue(Nothing, g.Value)
            Next
            instance = Activator.CreateInstance(scriptType)
        End Sub

        Public Function Execute(ByVal name As String, ByVal args As Object()) As Object
            Return scriptType.GetMethod(name).Invoke(instance, args)
        End Function

        Private Shared Function TypeName(ByVal t As Type) As String
            If t Is GetType(Void) Then Return "void"
            Return "global::" & t.FullName.Replace("+"c, "."c)
        End Function

        Public Class ScriptingContextException
            Inherits Exception

            Public ReadOnly errors As New List(Of CompileError)

            Public Sub New(ByVal results As CompilerErrorCollection)
                MyBase.New("Errori di compilazione")
                For Each e As CompilerError In results
                    If Not e.IsWarning Then
                        errors.Add(New CompileError With {.errNumber = e.ErrorNumber, .text = e.ErrorText, .line = e.Line, .column = e.Column})
                    End If
                Next
            End Sub

            Public Class CompileError
                Public errNumber As String
                Public text As String
                Public line As Integer
                Public column As Integer
            End Class

        End Class

    End Class

End Namespace
