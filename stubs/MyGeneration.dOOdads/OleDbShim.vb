' Stand-in for the OleDb command and parameter objects: Mono's System.Data.OleDb is an empty shell
' (constructors and getters throw, setters do nothing, even the finalizer's Dispose throws). The
' generated classes still build OleDbCommand/OleDbParameter objects, so the few members they use
' are patched (Harmony) to keep their values here, where OleDbEntity reads them back.
Imports System.Data.OleDb
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports HarmonyLib

Namespace MyGeneration.dOOdads

    Friend NotInheritable Class OleDbShim

        Private Shared ReadOnly _state As New ConditionalWeakTable(Of Object, Hashtable)
        Private Shared _installed As Boolean

        ''' <summary>The values kept for one OleDb object (e.g. "CommandText", "SourceColumn", "Parameters").</summary>
        Friend Shared Function State(ByVal target As Object) As Hashtable
            Return _state.GetValue(target, Function(k) New Hashtable)
        End Function

        Friend Shared Sub Install()
            If _installed Then Exit Sub
            _installed = True
            Dim h As New Harmony("MyGeneration.dOOdads.OleDbShim")
            Dim store As New HarmonyMethod(GetType(OleDbShim).GetMethod("Store", BindingFlags.NonPublic Or BindingFlags.Static))
            h.Patch(AccessTools.Constructor(GetType(OleDbParameter), New Type() {GetType(String), GetType(OleDbType), GetType(Integer)}), store)
            h.Patch(AccessTools.PropertySetter(GetType(OleDbParameter), "SourceColumn"), store)
            h.Patch(AccessTools.PropertySetter(GetType(OleDbCommand), "CommandText"), store)
            h.Patch(AccessTools.PropertySetter(GetType(OleDbCommand), "CommandType"), store)
            h.Patch(AccessTools.Method(GetType(OleDbCommand), "get_Parameters"), New HarmonyMethod(GetType(OleDbShim).GetMethod("Parameters", BindingFlags.NonPublic Or BindingFlags.Static)))
            h.Patch(AccessTools.Method(GetType(OleDbParameterCollection), "Add", New Type() {GetType(OleDbParameter)}), New HarmonyMethod(GetType(OleDbShim).GetMethod("Add", BindingFlags.NonPublic Or BindingFlags.Static)))
            h.Patch(AccessTools.Method(GetType(OleDbCommand), "Dispose", New Type() {GetType(Boolean)}), New HarmonyMethod(GetType(OleDbShim).GetMethod("Skip", BindingFlags.NonPublic Or BindingFlags.Static)))
        End Sub

        ' Setters and the parameter constructor: keep the value under the member's name.
        Private Shared Function Store(ByVal __instance As Object, ByVal __args As Object(), ByVal __originalMethod As MethodBase) As Boolean
            Dim name As String = If(__originalMethod.IsConstructor, "ParameterName", __originalMethod.Name.Substring(4))
            State(__instance)(name) = __args(0)
            Return False
        End Function

        Private Shared Function Parameters(ByVal __instance As Object, ByRef __result As OleDbParameterCollection) As Boolean
            Dim s As Hashtable = State(__instance)
            If s("Parameters") Is Nothing Then s("Parameters") = Activator.CreateInstance(GetType(OleDbParameterCollection), True)
            __result = CType(s("Parameters"), OleDbParameterCollection)
            Return False
        End Function

        Private Shared Function Add(ByVal __instance As Object, ByVal value As OleDbParameter, ByRef __result As OleDbParameter) As Boolean
            Dim s As Hashtable = State(__instance)
            If s("List") Is Nothing Then s("List") = New List(Of OleDbParameter)
            CType(s("List"), List(Of OleDbParameter)).Add(value)
            __result = value
            Return False
        End Function

        Private Shared Function Skip() As Boolean
            Return False
        End Function

        ''' <summary>The parameters added to a command, in order.</summary>
        Friend Shared Function ParametersOf(ByVal command As OleDbCommand) As List(Of OleDbParameter)
            Dim list As Object = State(command.Parameters)("List")
            Return If(list Is Nothing, New List(Of OleDbParameter), CType(list, List(Of OleDbParameter)))
        End Function

    End Class

End Namespace
