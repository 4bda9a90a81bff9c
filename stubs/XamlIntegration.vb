' Stand-in for the workflow runtime's System.Activities.XamlIntegration types, which no registry
' serves here: the interface of a compiled expression root and the base class of its data
' contexts, with only the members that the expression root calls.
Namespace System.Activities.XamlIntegration

    Public Interface ICompiledExpressionRoot

        Function GetLanguage() As String

        Function CanExecuteExpression(type As Type, expressionText As String, isReference As Boolean, locations As IList(Of LocationReference), ByRef expressionId As Integer) As Boolean

        Function CanExecuteExpression(expressionText As String, isReference As Boolean, locations As IList(Of LocationReference), ByRef expressionId As Integer) As Boolean

        Function InvokeExpression(expressionId As Integer, locations As IList(Of LocationReference), activityContext As ActivityContext) As Object

        Function InvokeExpression(expressionId As Integer, locations As IList(Of Location)) As Object

        Function GetRequiredLocations(expressionId As Integer) As IList(Of String)

        Function GetExpressionTreeForExpression(expressionId As Integer, locationReferences As IList(Of LocationReference)) As Linq.Expressions.Expression

    End Interface

    ''' <summary>
    ''' Reads and writes the workflow's variables by index: in the plain locations, or in the
    ''' activity context's location of the reference at that index.
    ''' </summary>
    Public Class CompiledDataContext

        Private ReadOnly locations As IList(Of Location)

        Private ReadOnly locationReferences As IList(Of LocationReference)

        Private ReadOnly activityContext As ActivityContext

        Protected Sub New(locationReferences As IList(Of LocationReference), activityContext As ActivityContext)
            Me.locationReferences = locationReferences
            Me.activityContext = activityContext
        End Sub

        Protected Sub New(locations As IList(Of Location))
            Me.locations = locations
        End Sub

        Protected Sub New(locationReferences As IList(Of LocationReference))
            Me.locationReferences = locationReferences
        End Sub

        Private Function LocationAt(index As Integer) As Location
            If locations IsNot Nothing Then
                Return locations(index)
            End If
            Return activityContext.GetLocation(locationReferences(index))
        End Function

        Protected Function GetVariableValue(index As Integer) As Object
            Return LocationAt(index).Value
        End Function

        Protected Sub SetVariableValue(index As Integer, value As Object)
            LocationAt(index).Value = value
        End Sub

        Protected Overridable Sub GetValueTypeValues()
        End Sub

        Protected Overridable Sub SetValueTypeValues()
        End Sub

        Public Function GetLocation(Of T)(getter As Func(Of T), setter As Action(Of T), expressionId As Integer, compiledRoot As Activity, activityContext As ActivityContext) As Location
            Return GetLocation(getter, setter)
        End Function

        Public Function GetLocation(Of T)(getter As Func(Of T), setter As Action(Of T)) As Location
            Return New ExpressionLocation(Of T)(getter, setter)
        End Function

        ''' <summary>
        ''' Returns the tree unchanged, whereas the real CompiledDataContext rewrites the tree so
        ''' that variable reads go through locations; trees from this stub keep plain member
        ''' accesses to the variables.
        ''' </summary>
        Protected Function RewriteExpressionTree(expressionTree As Linq.Expressions.Expression) As Linq.Expressions.Expression
            Return expressionTree
        End Function

        ''' <summary>
        ''' The root is the one activity whose data the contexts cover here.
        ''' </summary>
        Public Shared Function GetDataContextActivities(compiledRoot As Activity, forImplementation As Boolean) As Object
            Return compiledRoot
        End Function

        Public Shared Function GetCompiledDataContextCache(dataContextActivities As Object, activityContext As ActivityContext, compiledRoot As Activity, forImplementation As Boolean, compiledDataContextCount As Integer) As CompiledDataContext()
            If activityContext.compiledDataContexts Is Nothing Then
                activityContext.compiledDataContexts = New CompiledDataContext(compiledDataContextCount - 1) {}
            End If
            Return activityContext.compiledDataContexts
        End Function

        ''' <summary>
        ''' A location whose value goes through an expression's getter and setter.
        ''' </summary>
        Private Class ExpressionLocation(Of T)
            Inherits Location

            Private ReadOnly getter As Func(Of T)

            Private ReadOnly setter As Action(Of T)

            Public Sub New(getter As Func(Of T), setter As Action(Of T))
                Me.getter = getter
                Me.setter = setter
            End Sub

            Public Overrides Property Value As Object
                Get
                    Return getter()
                End Get
                Set(value As Object)
                    setter(CType(value, T))
                End Set
            End Property

        End Class

    End Class

End Namespace
