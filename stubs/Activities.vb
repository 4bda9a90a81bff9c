' Stand-in for the workflow runtime's System.Activities types, which no registry serves here.
' It holds only what the expression root and the start call: an activity that keys the lookups,
' the references to the workflow's variables, and an activity context that holds one Location
' per reference.
Namespace System.Activities

    Public Class Activity
    End Class

    Public Class LocationReference

        Public Sub New(name As String, type As Type)
            Me.Name = name
            Me.Type = type
        End Sub

        Public ReadOnly Property Name As String

        Public ReadOnly Property Type As Type

    End Class

    Public Class Location

        Public Overridable Property Value As Object

    End Class

    Public Class ActivityContext

        Private ReadOnly locations As New Dictionary(Of LocationReference, Location)

        ''' <summary>
        ''' The data contexts that CompiledDataContext.GetCompiledDataContextCache keeps for this
        ''' context.
        ''' </summary>
        Friend compiledDataContexts As XamlIntegration.CompiledDataContext()

        Public Function GetLocation(reference As LocationReference) As Location
            If Not locations.ContainsKey(reference) Then
                locations(reference) = New Location()
            End If
            Return locations(reference)
        End Function

    End Class

End Namespace
