' Stand-in for the Scripting runtime's Scripting.Dictionary, a Windows COM component that this
' machine lacks: only the members the program calls.
Namespace Global.Scripting
    Public Class Dictionary
        Private ReadOnly mItems As New System.Collections.Generic.Dictionary(Of Object, Object)

        Public Function Exists(ByVal Key As Object) As Boolean
            Return mItems.ContainsKey(Key)
        End Function

        Public Sub Add(ByVal Key As Object, ByVal Item As Object)
            mItems.Add(Key, Item)
        End Sub
    End Class
End Namespace
