''' <summary>
''' Evaluates the compiled Visual Basic expressions of a workflow that takes a screenshot and saves
''' it to a file. The runtime first calls CanExecuteExpression, which matches an expression's exact
''' text, result type and whether it is a reference to a numeric ID from 0 to 10. It then passes
''' that ID to InvokeExpression or GetExpressionTreeForExpression. Each ID is served by one of two
''' nested typed contexts that map the variables io_FilePath, in_Folder, Screenshot and
''' ScreenshotFileInfo to indexes in the location list. The read-write context serves the three
''' reference expressions and the read-only context serves the eight value expressions. Validate
''' must run before a context computes its offset, because Validate stores the expected location
''' count that the constructors subtract.
''' </summary>
Public Class TakeScreenshot_Expressions
    Implements Global.System.Activities.XamlIntegration.ICompiledExpressionRoot
    
    ''' <summary>
    ''' The workflow activity whose expressions this root serves. It is passed to the data-context
    ''' cache lookups and to GetLocation so that the cached contexts and locations are keyed to this
    ''' activity.
    ''' </summary>
    Private rootActivity As Global.System.Activities.Activity
    
    ''' <summary>
    ''' Computed lazily on the first call to the ActivityContext overload of InvokeExpression, then
    ''' reused for every later call. It stays Nothing until that first call.
    ''' </summary>
    Private dataContextActivities As Object
    
    ''' <summary>
    ''' Passed unchanged to every data-context lookup. It is never reassigned, so all lookups use
    ''' the implementation view of the root activity.
    ''' </summary>
    Private forImplementation As Boolean = true
    
    ''' <summary>
    ''' Keeps the root activity that is required by every cached-context lookup in InvokeExpression.
    ''' </summary>
    Public Sub New(rootActivity As Global.System.Activities.Activity)
        MyBase.New
        ' Rejects a missing root at once, because a Nothing root would only fail later inside the
        ' first expression evaluation.
        If (rootActivity Is Nothing) Then
            Throw New Global.System.ArgumentNullException("rootActivity")
        End If
        Me.rootActivity = rootActivity
    End Sub

    ''' <summary>
    ''' Reports the expression language as "VB", which matches the Visual Basic syntax of the texts
    ''' listed in CanExecuteExpression.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow","6.0.0.0")>  _
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function GetLanguage() As String Implements Global.System.Activities.XamlIntegration.ICompiledExpressionRoot.GetLanguage
        Return "VB"
    End Function

    ''' <summary>
    ''' Evaluates an expression ID inside a running activity. Reference IDs 0, 3 and 5 return a
    ''' location that can be read and written. Value IDs 1, 2, 4 and 6 to 10 return the computed
    ''' value. Contexts come from a per-activity cache with two slots, so repeated evaluations in
    ''' the same activity context reuse the same context objects.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow","6.0.0.0")>  _
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function InvokeExpression(expressionId As Integer, locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), activityContext As Global.System.Activities.ActivityContext) As Object Implements Global.System.Activities.XamlIntegration.ICompiledExpressionRoot.InvokeExpression
        ' Resolves the data-context activities only once, because they depend on rootActivity and
        ' forImplementation alone and neither of them changes after construction.
        If (Me.dataContextActivities Is Nothing) Then
            Me.dataContextActivities = TakeScreenshot_Expressions_TypedDataContext0.GetDataContextActivitiesHelper(Me.rootActivity, Me.forImplementation)
        End If
        ' ID 0 is the writable Screenshot reference, used where an activity needs to store the
        ' captured image into the variable.
        If (expressionId = 0) Then
            ' Asks for a cache array of length 2. By the pattern below, slot 0 always holds the
            ' read-write context and slot 1 always holds the read-only context, so both context
            ' types can be cached side by side.
            Dim dataContextArray() As Global.System.Activities.XamlIntegration.CompiledDataContext = TakeScreenshot_Expressions_TypedDataContext2.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 2)
            ' The slot is empty the first time this activity context evaluates a reference
            ' expression. The context built here with computelocationsOffset true is then reused
            ' by IDs 3 and 5.
            If (dataContextArray(0) Is Nothing) Then
                dataContextArray(0) = New TakeScreenshot_Expressions_TypedDataContext2(locations, activityContext, true)
            End If
            Dim context As TakeScreenshot_Expressions_TypedDataContext2 = CType(dataContextArray(0),TakeScreenshot_Expressions_TypedDataContext2)
            ' Returns a location rather than a value. The getter and setter delegates read and
            ' write the Screenshot variable through the value-type helpers, so the caller's later
            ' assignment reaches the workflow variable.
            Return context.GetLocation(Of Global.UiPath.Core.Image)(New Global.System.Func(Of Global.UiPath.Core.Image)(AddressOf context.ValueType___Expr0Get), New Global.System.Action(Of Global.UiPath.Core.Image)(AddressOf context.ValueType___Expr0Set), expressionId, Me.rootActivity, activityContext)
        End If
        ' ID 1 tests whether io_FilePath is Nothing or the empty string. It decides whether a
        ' default file path must be built.
        If (expressionId = 1) Then
            ' Value expressions share cache slot 1, so IDs 1, 2, 4 and 6 to 10 evaluated in the
            ' same activity context reuse one read-only context.
            Dim dataContextArray() As Global.System.Activities.XamlIntegration.CompiledDataContext = TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 2)
            If (dataContextArray(1) Is Nothing) Then
                dataContextArray(1) = New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locations, activityContext, true)
            End If
            ' The cast is to the read-only type because only that type is ever placed in slot 1 by
            ' this method.
            Return CType(dataContextArray(1),TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly).ValueType___Expr1Get
        End If
        ' ID 2 builds the default file path from in_Folder, the prefix ExceptionScreenshot_, the
        ' current local time and the extension .png.
        If (expressionId = 2) Then
            Dim dataContextArray() As Global.System.Activities.XamlIntegration.CompiledDataContext = TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 2)
            If (dataContextArray(1) Is Nothing) Then
                dataContextArray(1) = New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locations, activityContext, true)
            End If
            Return CType(dataContextArray(1),TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly).ValueType___Expr2Get
        End If
        ' ID 3 is the writable io_FilePath reference. It lets the default path from ID 2 be
        ' assigned back into the variable.
        If (expressionId = 3) Then
            Dim dataContextArray() As Global.System.Activities.XamlIntegration.CompiledDataContext = TakeScreenshot_Expressions_TypedDataContext2.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 2)
            If (dataContextArray(0) Is Nothing) Then
                dataContextArray(0) = New TakeScreenshot_Expressions_TypedDataContext2(locations, activityContext, true)
            End If
            Dim context As TakeScreenshot_Expressions_TypedDataContext2 = CType(dataContextArray(0),TakeScreenshot_Expressions_TypedDataContext2)
            ' Same pattern as ID 0, but typed as String. The setter writes to the io_FilePath slot
            ' of the read-write context held in cache slot 0.
            Return context.GetLocation(Of String)(New Global.System.Func(Of String)(AddressOf context.ValueType___Expr3Get), New Global.System.Action(Of String)(AddressOf context.ValueType___Expr3Set), expressionId, Me.rootActivity, activityContext)
        End If
        ' ID 4 wraps io_FilePath in a FileInfo, so that its directory can be inspected by IDs 6
        ' and 7.
        If (expressionId = 4) Then
            Dim dataContextArray() As Global.System.Activities.XamlIntegration.CompiledDataContext = TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 2)
            If (dataContextArray(1) Is Nothing) Then
                dataContextArray(1) = New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locations, activityContext, true)
            End If
            Return CType(dataContextArray(1),TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly).ValueType___Expr4Get
        End If
        ' ID 5 is the writable ScreenshotFileInfo reference. It receives the FileInfo produced by
        ' ID 4.
        If (expressionId = 5) Then
            Dim dataContextArray() As Global.System.Activities.XamlIntegration.CompiledDataContext = TakeScreenshot_Expressions_TypedDataContext2.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 2)
            If (dataContextArray(0) Is Nothing) Then
                dataContextArray(0) = New TakeScreenshot_Expressions_TypedDataContext2(locations, activityContext, true)
            End If
            Dim context As TakeScreenshot_Expressions_TypedDataContext2 = CType(dataContextArray(0),TakeScreenshot_Expressions_TypedDataContext2)
            ' GetLocation is given the expression ID and the root activity along with the
            ' delegates, so the returned location is tied to this expression and activity.
            Return context.GetLocation(Of Global.System.IO.FileInfo)(New Global.System.Func(Of Global.System.IO.FileInfo)(AddressOf context.ValueType___Expr5Get), New Global.System.Action(Of Global.System.IO.FileInfo)(AddressOf context.ValueType___Expr5Set), expressionId, Me.rootActivity, activityContext)
        End If
        ' ID 6 is true when the directory of ScreenshotFileInfo does not exist on disk. It guards
        ' the creation of that directory.
        If (expressionId = 6) Then
            Dim dataContextArray() As Global.System.Activities.XamlIntegration.CompiledDataContext = TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 2)
            If (dataContextArray(1) Is Nothing) Then
                dataContextArray(1) = New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locations, activityContext, true)
            End If
            Return CType(dataContextArray(1),TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly).ValueType___Expr6Get
        End If
        ' ID 7 yields the directory path of ScreenshotFileInfo, which is the path to create when
        ' ID 6 is true.
        If (expressionId = 7) Then
            Dim dataContextArray() As Global.System.Activities.XamlIntegration.CompiledDataContext = TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 2)
            If (dataContextArray(1) Is Nothing) Then
                dataContextArray(1) = New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locations, activityContext, true)
            End If
            Return CType(dataContextArray(1),TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly).ValueType___Expr7Get
        End If
        ' ID 8 reads io_FilePath as a plain value. It has the same text as ID 3, and
        ' CanExecuteExpression tells them apart by isReference.
        If (expressionId = 8) Then
            Dim dataContextArray() As Global.System.Activities.XamlIntegration.CompiledDataContext = TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 2)
            If (dataContextArray(1) Is Nothing) Then
                dataContextArray(1) = New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locations, activityContext, true)
            End If
            Return CType(dataContextArray(1),TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly).ValueType___Expr8Get
        End If
        ' ID 9 reads the captured image as a value. It has the same text as ID 0, and only
        ' isReference separates them.
        If (expressionId = 9) Then
            Dim dataContextArray() As Global.System.Activities.XamlIntegration.CompiledDataContext = TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 2)
            If (dataContextArray(1) Is Nothing) Then
                dataContextArray(1) = New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locations, activityContext, true)
            End If
            Return CType(dataContextArray(1),TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly).ValueType___Expr9Get
        End If
        ' ID 10 builds the message "Screenshot saved at: " followed by io_FilePath, returned as
        ' Object.
        If (expressionId = 10) Then
            Dim dataContextArray() As Global.System.Activities.XamlIntegration.CompiledDataContext = TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly.GetCompiledDataContextCacheHelper(Me.dataContextActivities, activityContext, Me.rootActivity, Me.forImplementation, 2)
            If (dataContextArray(1) Is Nothing) Then
                dataContextArray(1) = New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locations, activityContext, true)
            End If
            Return CType(dataContextArray(1),TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly).ValueType___Expr10Get
        End If
        ' Any ID outside 0 to 10 yields Nothing instead of raising an exception, so an unknown ID
        ' goes unnoticed here.
        Return Nothing
    End Function

    ''' <summary>
    ''' Evaluates an ID against concrete runtime locations without an activity context. There is no
    ''' cache on this path, so each call builds a new context and computes its offset from the size
    ''' of the location list.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow","6.0.0.0")>  _
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function InvokeExpression(expressionId As Integer, locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location)) As Object Implements Global.System.Activities.XamlIntegration.ICompiledExpressionRoot.InvokeExpression
        If (expressionId = 0) Then
            ' The offset is the list count minus the expected count that Validate stored earlier.
            ' For example, 6 locations and an expected count of 4 give offset 2, so io_FilePath is
            ' read at index 2.
            Dim context As TakeScreenshot_Expressions_TypedDataContext2 = New TakeScreenshot_Expressions_TypedDataContext2(locations, true)
            ' This overload of GetLocation takes only the getter and setter delegates, because
            ' there is no activity context or root here to tie the location to.
            Return context.GetLocation(Of Global.UiPath.Core.Image)(New Global.System.Func(Of Global.UiPath.Core.Image)(AddressOf context.ValueType___Expr0Get), New Global.System.Action(Of Global.UiPath.Core.Image)(AddressOf context.ValueType___Expr0Set))
        End If
        If (expressionId = 1) Then
            ' A read-only context is enough for a value expression. It exposes the variables as
            ' ReadOnly properties, so this path cannot write them.
            Dim context As TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly = New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr1Get
        End If
        If (expressionId = 2) Then
            ' The time part of the result is taken from the clock at this call. Two evaluations in
            ' different seconds therefore produce different paths.
            Dim context As TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly = New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr2Get
        End If
        If (expressionId = 3) Then
            ' Builds a fresh read-write context, so that the setter delegate writes straight into
            ' the io_FilePath slot of the list that was passed in.
            Dim context As TakeScreenshot_Expressions_TypedDataContext2 = New TakeScreenshot_Expressions_TypedDataContext2(locations, true)
            Return context.GetLocation(Of String)(New Global.System.Func(Of String)(AddressOf context.ValueType___Expr3Get), New Global.System.Action(Of String)(AddressOf context.ValueType___Expr3Set))
        End If
        If (expressionId = 4) Then
            ' FileInfo is built from whatever io_FilePath currently holds. A Nothing or empty path
            ' makes the FileInfo constructor throw.
            Dim context As TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly = New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr4Get
        End If
        If (expressionId = 5) Then
            ' The ScreenshotFileInfo setter writes index 3 plus the offset in the list that was
            ' passed in.
            Dim context As TakeScreenshot_Expressions_TypedDataContext2 = New TakeScreenshot_Expressions_TypedDataContext2(locations, true)
            Return context.GetLocation(Of Global.System.IO.FileInfo)(New Global.System.Func(Of Global.System.IO.FileInfo)(AddressOf context.ValueType___Expr5Get), New Global.System.Action(Of Global.System.IO.FileInfo)(AddressOf context.ValueType___Expr5Set))
        End If
        If (expressionId = 6) Then
            ' Throws if ScreenshotFileInfo is Nothing, because DirectoryName is read from it
            ' before Directory.Exists is called.
            Dim context As TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly = New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr6Get
        End If
        If (expressionId = 7) Then
            Dim context As TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly = New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr7Get
        End If
        If (expressionId = 8) Then
            Dim context As TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly = New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr8Get
        End If
        If (expressionId = 9) Then
            Dim context As TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly = New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr9Get
        End If
        ' The concatenation treats a Nothing io_FilePath as empty text, so the message then ends
        ' after "Screenshot saved at: ".
        If (expressionId = 10) Then
            Dim context As TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly = New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locations, true)
            Return context.ValueType___Expr10Get
        End If
        ' Unknown IDs return Nothing, the same as in the other overload.
        Return Nothing
    End Function

    ''' <summary>
    ''' Maps an expression to its ID only when all four tests pass: isReference matches, the type is
    ''' exactly the expected Type object, the text matches character for character, and Validate
    ''' accepts the variable layout. The checks run in ID order and the first match wins.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow","6.0.0.0")>  _
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function CanExecuteExpression(type As Global.System.Type, expressionText As String, isReference As Boolean, locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByRef expressionId As Integer) As Boolean Implements Global.System.Activities.XamlIntegration.ICompiledExpressionRoot.CanExecuteExpression
        ' Screenshot as a reference of type UiPath.Core.Image maps to ID 0. Any other spacing or
        ' casing of the text fails the string comparison and falls through.
        If (isReference AndAlso (type Is GetType(Global.UiPath.Core.Image))  _
                    AndAlso (expressionText = "Screenshot")  _
                    AndAlso TakeScreenshot_Expressions_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 0
            Return true
        End If
        ' Value expressions are checked against the read-only context's Validate. That Validate
        ' applies the same name and type checks as the read-write one, and it also stores the
        ' read-only context's own expected count.
        If ((isReference = false)  _
                    AndAlso (type Is GetType(Boolean))  _
                    AndAlso (expressionText = "String.IsNullOrEmpty(io_FilePath)")  _
                    AndAlso TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 1
            Return true
        End If
        ' The text here must match the workflow's exact spelling, with doubled quotes standing for
        ' the quotes inside the expression, such as "ExceptionScreenshot_" and ".png".
        If ((isReference = false)  _
                    AndAlso (type Is GetType(String))  _
                    AndAlso (expressionText = "Path.Combine(in_Folder, ""ExceptionScreenshot_""+Now.ToString(""yyMMdd.hhmmss"")+"".png"")")  _
                    AndAlso TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 2
            Return true
        End If
        ' This is the only match for io_FilePath with isReference true. The value form of the same
        ' text falls through to ID 8.
        If (isReference AndAlso (type Is GetType(String))  _
                    AndAlso (expressionText = "io_FilePath")  _
                    AndAlso TakeScreenshot_Expressions_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 3
            Return true
        End If
        ' Only an exact FileInfo result type matches. An Object target with the same text would
        ' not match and would end at -1.
        If ((isReference = false)  _
                    AndAlso (type Is GetType(Global.System.IO.FileInfo))  _
                    AndAlso (expressionText = "New FileInfo(io_FilePath)")  _
                    AndAlso TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 4
            Return true
        End If
        ' The reference form of ScreenshotFileInfo. No value form of this bare text is listed, so
        ' a value request for it returns false.
        If (isReference AndAlso (type Is GetType(Global.System.IO.FileInfo))  _
                    AndAlso (expressionText = "ScreenshotFileInfo")  _
                    AndAlso TakeScreenshot_Expressions_TypedDataContext2.Validate(locations, true, 0)) Then
            expressionId = 5
            Return true
        End If
        ' Requires a Boolean result, just like ID 1. The two are told apart only by their text.
        If ((isReference = false)  _
                    AndAlso (type Is GetType(Boolean))  _
                    AndAlso (expressionText = "Not Directory.Exists(ScreenshotFileInfo.DirectoryName)")  _
                    AndAlso TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 6
            Return true
        End If
        ' ScreenshotFileInfo.DirectoryName as a String value maps to ID 7.
        If ((isReference = false)  _
                    AndAlso (type Is GetType(String))  _
                    AndAlso (expressionText = "ScreenshotFileInfo.DirectoryName")  _
                    AndAlso TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 7
            Return true
        End If
        ' This is reached only when isReference is false, which is how ID 8 differs from ID 3.
        If ((isReference = false)  _
                    AndAlso (type Is GetType(String))  _
                    AndAlso (expressionText = "io_FilePath")  _
                    AndAlso TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 8
            Return true
        End If
        ' The value form of Screenshot. For an Image request, the isReference flag decides between
        ' ID 0 and ID 9.
        If ((isReference = false)  _
                    AndAlso (type Is GetType(Global.UiPath.Core.Image))  _
                    AndAlso (expressionText = "Screenshot")  _
                    AndAlso TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 9
            Return true
        End If
        ' The only entry whose expected type is Object. It matches a target that is typed as
        ' Object, such as a message argument.
        If ((isReference = false)  _
                    AndAlso (type Is GetType(Object))  _
                    AndAlso (expressionText = """Screenshot saved at: ""+io_FilePath")  _
                    AndAlso TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly.Validate(locations, true, 0)) Then
            expressionId = 10
            Return true
        End If
        ' No match leaves expressionId at -1. The caller must not pass -1 to InvokeExpression,
        ' which would simply return Nothing.
        expressionId = -1
        Return false
    End Function

    ''' <summary>
    ''' The overload without a type reports no match for every input, so matching here relies on the
    ''' typed overload above.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow","6.0.0.0")>  _
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function CanExecuteExpression(expressionText As String, isReference As Boolean, locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), ByRef expressionId As Integer) As Boolean Implements Global.System.Activities.XamlIntegration.ICompiledExpressionRoot.CanExecuteExpression
        expressionId = -1
        Return false
    End Function

    ''' <summary>
    ''' Returns an empty list for every ID.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow","6.0.0.0")>  _
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function GetRequiredLocations(expressionId As Integer) As Global.System.Collections.Generic.IList(Of String) Implements Global.System.Activities.XamlIntegration.ICompiledExpressionRoot.GetRequiredLocations
        Return New Global.System.Collections.Generic.List(Of String)()
    End Function

    ''' <summary>
    ''' Builds a LINQ expression tree for an ID. Each call makes a new context from location
    ''' references with no offset computed, then returns the tree after the base class
    ''' RewriteExpressionTree has processed it. Reference IDs use the read-write context and value
    ''' IDs use the read-only one, the same split as in InvokeExpression.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow","6.0.0.0")>  _
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Public Function GetExpressionTreeForExpression(expressionId As Integer, locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference)) As Global.System.Linq.Expressions.Expression Implements Global.System.Activities.XamlIntegration.ICompiledExpressionRoot.GetExpressionTreeForExpression
        ' The tree for ID 0 reads the Screenshot property through the protected getter
        ' get_Screenshot, found by reflection with NonPublic and Instance flags.
        If (expressionId = 0) Then
            Return (New TakeScreenshot_Expressions_TypedDataContext2(locationReferences)).__Expr0GetTree
        End If
        If (expressionId = 1) Then
            Return (New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locationReferences)).__Expr1GetTree
        End If
        If (expressionId = 2) Then
            Return (New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locationReferences)).__Expr2GetTree
        End If
        If (expressionId = 3) Then
            Return (New TakeScreenshot_Expressions_TypedDataContext2(locationReferences)).__Expr3GetTree
        End If
        If (expressionId = 4) Then
            Return (New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locationReferences)).__Expr4GetTree
        End If
        If (expressionId = 5) Then
            Return (New TakeScreenshot_Expressions_TypedDataContext2(locationReferences)).__Expr5GetTree
        End If
        If (expressionId = 6) Then
            Return (New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locationReferences)).__Expr6GetTree
        End If
        If (expressionId = 7) Then
            Return (New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locationReferences)).__Expr7GetTree
        End If
        If (expressionId = 8) Then
            Return (New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locationReferences)).__Expr8GetTree
        End If
        If (expressionId = 9) Then
            Return (New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locationReferences)).__Expr9GetTree
        End If
        If (expressionId = 10) Then
            Return (New TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly(locationReferences)).__Expr10GetTree
        End If
        ' IDs outside 0 to 10 produce no tree.
        Return Nothing
    End Function

    ''' <summary>
    ''' The base of the read-write chain. It declares no variables of its own, so it only holds an
    ''' offset and wraps the static cache helpers of CompiledDataContext.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow","6.0.0.0")>  _
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class TakeScreenshot_Expressions_TypedDataContext0
        Inherits Global.System.Activities.XamlIntegration.CompiledDataContext

        ''' <summary>
        ''' This level's copy of the offset. Each level in the chain keeps its own private field,
        ''' which is filled by the SetLocationsOffset chain.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Shared across all instances and written only by Validate. A constructor that computes an
        ''' offset reads whatever count the last Validate call at this level stored.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' With computelocationsOffset true, the offset is the list count minus this level's
        ''' expected count. Derived levels pass false so that only the outermost level sets the
        ''' offset.
        ''' </summary>
        Public Sub New(locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), activityContext As Global.System.Activities.ActivityContext, computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext)
            If (computelocationsOffset = true) Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Runtime form built from concrete locations, used by the overload of InvokeExpression
        ''' that has no activity context.
        ''' </summary>
        Public Sub New(locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), computelocationsOffset As Boolean)
            MyBase.New(locations)
            If (computelocationsOffset = true) Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        ''' <summary>
        ''' Form used only to build expression trees. It computes no offset, so properties index
        ''' from 0.
        ''' </summary>
        Public Sub New(locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Static wrapper over CompiledDataContext.GetDataContextActivities, called once per root
        ''' by InvokeExpression.
        ''' </summary>
        Friend Shared Function GetDataContextActivitiesHelper(compiledRoot As Global.System.Activities.Activity, forImplementation As Boolean) As Object
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetDataContextActivities(compiledRoot, forImplementation)
        End Function

        ''' <summary>
        ''' Static wrapper over CompiledDataContext.GetCompiledDataContextCache. It returns the
        ''' per-activity array whose length is compiledDataContextCount.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(dataContextActivities As Object, activityContext As Global.System.Activities.ActivityContext, compiledRoot As Global.System.Activities.Activity, forImplementation As Boolean, compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the offset that each property adds to its fixed variable index.
        ''' </summary>
        Public Overridable Sub SetLocationsOffset(locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
        End Sub

        ''' <summary>
        ''' The end of the validation chain. With no variables at this level, it records an expected
        ''' count of 0 and returns true once the count test passes.
        ''' </summary>
        Public Shared Function Validate(locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), validateLocationCount As Boolean, offset As Integer) As Boolean
            If ((validateLocationCount = true)  _
                        AndAlso (CType(locationReferences,Global.System.Collections.Generic.ICollection(Of Global.System.Activities.LocationReference)).Count < 0)) Then
                Return false
            End If
            ' Written before the return, so that the constructors at this level subtract 0.
            expectedLocationsCount = 0
            Return true
        End Function

    End Class

    ''' <summary>
    ''' Read-only twin of the base level. It is the root of the chain used for value expressions,
    ''' and it holds its own offset and expected count apart from the read-write chain.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow","6.0.0.0")>  _
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class TakeScreenshot_Expressions_TypedDataContext0_ForReadOnly
        Inherits Global.System.Activities.XamlIntegration.CompiledDataContext

        Private locationsOffset As Integer

        Private Shared expectedLocationsCount As Integer

        Public Sub New(locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), activityContext As Global.System.Activities.ActivityContext, computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext)
            If (computelocationsOffset = true) Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), computelocationsOffset As Boolean)
            MyBase.New(locations)
            If (computelocationsOffset = true) Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        Friend Shared Function GetDataContextActivitiesHelper(compiledRoot As Global.System.Activities.Activity, forImplementation As Boolean) As Object
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetDataContextActivities(compiledRoot, forImplementation)
        End Function

        Friend Shared Function GetCompiledDataContextCacheHelper(dataContextActivities As Object, activityContext As Global.System.Activities.ActivityContext, compiledRoot As Global.System.Activities.Activity, forImplementation As Boolean, compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        Public Overridable Sub SetLocationsOffset(locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
        End Sub

        Public Shared Function Validate(locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), validateLocationCount As Boolean, offset As Integer) As Boolean
            If ((validateLocationCount = true)  _
                        AndAlso (CType(locationReferences,Global.System.Collections.Generic.ICollection(Of Global.System.Activities.LocationReference)).Count < 0)) Then
                Return false
            End If
            expectedLocationsCount = 0
            Return true
        End Function

    End Class

    ''' <summary>
    ''' Middle level of the read-write chain. It exposes io_FilePath at index 0 and in_Folder at
    ''' index 1, both shifted by the offset.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow","6.0.0.0")>  _
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class TakeScreenshot_Expressions_TypedDataContext1
        Inherits TakeScreenshot_Expressions_TypedDataContext0

        ''' <summary>
        ''' Kept apart from the base level's field. The properties at this level read only this
        ''' copy, so it must be set through SetLocationsOffset.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 2 by this level's Validate, which covers the two variables declared from this
        ''' level down.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        Public Sub New(locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), activityContext As Global.System.Activities.ActivityContext, computelocationsOffset As Boolean)
            ' Passes false so that the base does not compute an offset from its own expected count
            ' of 0.
            MyBase.New(locations, activityContext, false)
            If (computelocationsOffset = true) Then
                ' Runs only when this level is the one being built directly. When it is built as
                ' the base of level 2, false arrives here and level 2 sets the offset for the
                ' whole chain.
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If (computelocationsOffset = true) Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Index 0 plus the offset. With 6 locations and 4 expected, the offset is 2 and
        ''' io_FilePath is read from location 2. The setter writes to the same slot.
        ''' </summary>
        Protected Property io_FilePath As String
            Get
                Return CType(Me.GetVariableValue((0 + Me.locationsOffset)),String)
            End Get
            Set
                Me.SetVariableValue((0 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' Index 1 plus the offset, so in_Folder sits right after io_FilePath in the list.
        ''' </summary>
        Protected Property in_Folder As String
            Get
                Return CType(Me.GetVariableValue((1 + Me.locationsOffset)),String)
            End Get
            Set
                Me.SetVariableValue((1 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' Identical to the base helper. It is repeated here so that the helper can be called
        ''' through this type name.
        ''' </summary>
        Friend Shared Function GetCompiledDataContextCacheHelper(dataContextActivities As Object, activityContext As Global.System.Activities.ActivityContext, compiledRoot As Global.System.Activities.Activity, forImplementation As Boolean, compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Stores the offset at this level and passes it down, so that every level's properties
        ''' index the same shifted slots.
        ''' </summary>
        Public Overridable Sub SetLocationsOffset(locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Checks that the two variables at this level, io_FilePath and in_Folder, are both String
        ''' and sit in order at the offset, then continues to the base level.
        ''' </summary>
        Public Shared Function Validate(locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), validateLocationCount As Boolean, offset As Integer) As Boolean
            ' A list shorter than 2 cannot hold this level's variables, so it is rejected before
            ' any index is read.
            If ((validateLocationCount = true)  _
                        AndAlso (CType(locationReferences,Global.System.Collections.Generic.ICollection(Of Global.System.Activities.LocationReference)).Count < 2)) Then
                Return false
            End If
            ' When called first in the chain, the variables are taken to be the last 2 entries of
            ' the list. For example, 5 entries give offset 3.
            If (validateLocationCount = true) Then
                offset = (CType(locationReferences,Global.System.Collections.Generic.ICollection(Of Global.System.Activities.LocationReference)).Count - 2)
            End If
            ' Stored before the name checks, so even a failed validation updates the count that
            ' later constructors subtract.
            expectedLocationsCount = 2
            ' Both name and exact type must match at offset plus 0 and offset plus 1. Any mismatch
            ' rejects the whole expression.
            If (((locationReferences.Item((offset + 0)).Name <> "io_FilePath")  _
                        OrElse (locationReferences.Item((offset + 0)).Type IsNot GetType(String)))  _
                        OrElse ((locationReferences.Item((offset + 1)).Name <> "in_Folder")  _
                        OrElse (locationReferences.Item((offset + 1)).Type IsNot GetType(String)))) Then
                Return false
            End If
            ' Passes false and the offset found here, so the base checks at the same position and
            ' does not recount from the list size.
            Return TakeScreenshot_Expressions_TypedDataContext0.Validate(locationReferences, false, offset)
        End Function

    End Class

    ''' <summary>
    ''' Read-only twin of level 1. It has the same indexes and checks, but exposes io_FilePath and
    ''' in_Folder without setters.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow","6.0.0.0")>  _
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class TakeScreenshot_Expressions_TypedDataContext1_ForReadOnly
        Inherits TakeScreenshot_Expressions_TypedDataContext0_ForReadOnly

        Private locationsOffset As Integer

        Private Shared expectedLocationsCount As Integer

        Public Sub New(locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), activityContext As Global.System.Activities.ActivityContext, computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If (computelocationsOffset = true) Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If (computelocationsOffset = true) Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Reads slot 0 plus the offset. There is no setter, so value expressions can read the path
        ''' but cannot assign it.
        ''' </summary>
        Protected ReadOnly Property io_FilePath As String
            Get
                Return CType(Me.GetVariableValue((0 + Me.locationsOffset)),String)
            End Get
        End Property

        ''' <summary>
        ''' Reads slot 1 plus the offset, the folder used by ID 2 to build the default path.
        ''' </summary>
        Protected ReadOnly Property in_Folder As String
            Get
                Return CType(Me.GetVariableValue((1 + Me.locationsOffset)),String)
            End Get
        End Property

        Friend Shared Function GetCompiledDataContextCacheHelper(dataContextActivities As Object, activityContext As Global.System.Activities.ActivityContext, compiledRoot As Global.System.Activities.Activity, forImplementation As Boolean, compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Passes the offset down the read-only chain, just as the read-write chain does.
        ''' </summary>
        Public Overridable Sub SetLocationsOffset(locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' The same layout check as the read-write level 1. It stores the count only in the shared
        ''' field of the read-only chain.
        ''' </summary>
        Public Shared Function Validate(locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), validateLocationCount As Boolean, offset As Integer) As Boolean
            If ((validateLocationCount = true)  _
                        AndAlso (CType(locationReferences,Global.System.Collections.Generic.ICollection(Of Global.System.Activities.LocationReference)).Count < 2)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (CType(locationReferences,Global.System.Collections.Generic.ICollection(Of Global.System.Activities.LocationReference)).Count - 2)
            End If
            expectedLocationsCount = 2
            If (((locationReferences.Item((offset + 0)).Name <> "io_FilePath")  _
                        OrElse (locationReferences.Item((offset + 0)).Type IsNot GetType(String)))  _
                        OrElse ((locationReferences.Item((offset + 1)).Name <> "in_Folder")  _
                        OrElse (locationReferences.Item((offset + 1)).Type IsNot GetType(String)))) Then
                Return false
            End If
            ' Continues to the read-only base at the same offset, with counting turned off.
            Return TakeScreenshot_Expressions_TypedDataContext0_ForReadOnly.Validate(locationReferences, false, offset)
        End Function

    End Class

    ''' <summary>
    ''' Top level of the read-write chain and the only type placed in cache slot 0. It adds
    ''' Screenshot at index 2 and ScreenshotFileInfo at index 3, and holds the getters and setters
    ''' for reference IDs 0, 3 and 5.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow","6.0.0.0")>  _
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class TakeScreenshot_Expressions_TypedDataContext2
        Inherits TakeScreenshot_Expressions_TypedDataContext1

        ''' <summary>
        ''' The offset field at this level, read by the Screenshot and ScreenshotFileInfo
        ''' properties.
        ''' </summary>
        Private locationsOffset As Integer

        ''' <summary>
        ''' Set to 4 by this level's Validate: two variables here plus two from level 1.
        ''' </summary>
        Private Shared expectedLocationsCount As Integer

        ''' <summary>
        ''' Built with computelocationsOffset true by InvokeExpression. It subtracts this level's
        ''' count of 4, so 6 locations give offset 2.
        ''' </summary>
        Public Sub New(locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), activityContext As Global.System.Activities.ActivityContext, computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If (computelocationsOffset = true) Then
                ' Fills this level's offset and, through the chain, the offsets of levels 1 and 0
                ' with the same value.
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If (computelocationsOffset = true) Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Slot 2 plus the offset. The value is cast to UiPath.Core.Image on read.
        ''' </summary>
        Protected Property Screenshot As Global.UiPath.Core.Image
            Get
                Return CType(Me.GetVariableValue((2 + Me.locationsOffset)),Global.UiPath.Core.Image)
            End Get
            Set
                Me.SetVariableValue((2 + Me.locationsOffset), value)
            End Set
        End Property

        ''' <summary>
        ''' Slot 3 plus the offset, the last of the four variables.
        ''' </summary>
        Protected Property ScreenshotFileInfo As Global.System.IO.FileInfo
            Get
                Return CType(Me.GetVariableValue((3 + Me.locationsOffset)),Global.System.IO.FileInfo)
            End Get
            Set
                Me.SetVariableValue((3 + Me.locationsOffset), value)
            End Set
        End Property

        Friend Shared Function GetCompiledDataContextCacheHelper(dataContextActivities As Object, activityContext As Global.System.Activities.ActivityContext, compiledRoot As Global.System.Activities.Activity, forImplementation As Boolean, compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Called from the constructor. It passes the offset down so that io_FilePath and in_Folder
        ''' at level 1 use the same shift.
        ''' </summary>
        Public Overridable Sub SetLocationsOffset(locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' Builds a lambda that reads Screenshot from this context, held as a constant. The getter
        ''' is found by name with NonPublic and Instance binding flags, because the property is
        ''' Protected.
        ''' </summary>
        Friend Function __Expr0GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTreeResult As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.UiPath.Core.Image)) = Global.System.Linq.Expressions.Expression.Lambda(Of Global.System.Func(Of Global.UiPath.Core.Image))(Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me,GetType(TakeScreenshot_Expressions_TypedDataContext2)),GetType(TakeScreenshot_Expressions_TypedDataContext2).GetMethod("get_Screenshot", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance, Nothing, New Global.System.Type(-1) {}, Nothing)))
            Return Me.RewriteExpressionTree(expressionTreeResult)
        End Function

        ''' <summary>
        ''' DebuggerHidden, so the debugger steps over this accessor instead of stopping inside it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
        Public Function __Expr0Get() As Global.UiPath.Core.Image
            Return Screenshot
        End Function

        ''' <summary>
        ''' Calls GetValueTypeValues before the read, so that the base context can load its
        ''' value-type state first.
        ''' </summary>
        Public Function ValueType___Expr0Get() As Global.UiPath.Core.Image
            GetValueTypeValues
            Return __Expr0Get
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
        Public Sub __Expr0Set(value As Global.UiPath.Core.Image)
            Screenshot = value
        End Sub

        ''' <summary>
        ''' The setter order is load with GetValueTypeValues, assign, then write back with
        ''' SetValueTypeValues. Skipping the last call could leave value-type state unsaved after
        ''' the assignment.
        ''' </summary>
        Public Sub ValueType___Expr0Set(value As Global.UiPath.Core.Image)
            GetValueTypeValues
            __Expr0Set(value)
            SetValueTypeValues
        End Sub

        ''' <summary>
        ''' The getter is looked up on level 1, where io_FilePath is declared. The constant is still
        ''' typed as this level.
        ''' </summary>
        Friend Function __Expr3GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTreeResult As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Global.System.Linq.Expressions.Expression.Lambda(Of Global.System.Func(Of String))(Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me,GetType(TakeScreenshot_Expressions_TypedDataContext2)),GetType(TakeScreenshot_Expressions_TypedDataContext1).GetMethod("get_io_FilePath", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance, Nothing, New Global.System.Type(-1) {}, Nothing)))
            Return Me.RewriteExpressionTree(expressionTreeResult)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
        Public Function __Expr3Get() As String
            Return io_FilePath
        End Function

        ''' <summary>
        ''' Used as the getter delegate of the io_FilePath location that InvokeExpression returns
        ''' for ID 3.
        ''' </summary>
        Public Function ValueType___Expr3Get() As String
            GetValueTypeValues
            Return __Expr3Get
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
        Public Sub __Expr3Set(value As String)
            io_FilePath = value
        End Sub

        ''' <summary>
        ''' Used as the setter delegate for ID 3. It writes the path into slot 0 plus the offset,
        ''' between loading and saving the value-type state.
        ''' </summary>
        Public Sub ValueType___Expr3Set(value As String)
            GetValueTypeValues
            __Expr3Set(value)
            SetValueTypeValues
        End Sub

        ''' <summary>
        ''' The tree for ID 5 reads ScreenshotFileInfo through its protected getter on this level.
        ''' </summary>
        Friend Function __Expr5GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTreeResult As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.IO.FileInfo)) = Global.System.Linq.Expressions.Expression.Lambda(Of Global.System.Func(Of Global.System.IO.FileInfo))(Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me,GetType(TakeScreenshot_Expressions_TypedDataContext2)),GetType(TakeScreenshot_Expressions_TypedDataContext2).GetMethod("get_ScreenshotFileInfo", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance, Nothing, New Global.System.Type(-1) {}, Nothing)))
            Return Me.RewriteExpressionTree(expressionTreeResult)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
        Public Function __Expr5Get() As Global.System.IO.FileInfo
            Return ScreenshotFileInfo
        End Function

        ''' <summary>
        ''' Getter delegate for the ScreenshotFileInfo location of ID 5.
        ''' </summary>
        Public Function ValueType___Expr5Get() As Global.System.IO.FileInfo
            GetValueTypeValues
            Return __Expr5Get
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
        Public Sub __Expr5Set(value As Global.System.IO.FileInfo)
            ScreenshotFileInfo = value
        End Sub

        ''' <summary>
        ''' Setter delegate for ID 5. It stores the FileInfo into slot 3 plus the offset.
        ''' </summary>
        Public Sub ValueType___Expr5Set(value As Global.System.IO.FileInfo)
            GetValueTypeValues
            __Expr5Set(value)
            SetValueTypeValues
        End Sub

        ''' <summary>
        ''' Checks the two variables at this level and then delegates to level 1 for io_FilePath and
        ''' in_Folder. A list must hold at least 4 entries, and only the last 4 are examined.
        ''' </summary>
        Public Shared Function Validate(locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), validateLocationCount As Boolean, offset As Integer) As Boolean
            If ((validateLocationCount = true)  _
                        AndAlso (CType(locationReferences,Global.System.Collections.Generic.ICollection(Of Global.System.Activities.LocationReference)).Count < 4)) Then
                Return false
            End If
            ' For example, with 6 references the offset is 2, so Screenshot is checked at index 4
            ' and ScreenshotFileInfo at index 5.
            If (validateLocationCount = true) Then
                offset = (CType(locationReferences,Global.System.Collections.Generic.ICollection(Of Global.System.Activities.LocationReference)).Count - 4)
            End If
            expectedLocationsCount = 4
            ' Requires Screenshot to be exactly UiPath.Core.Image and ScreenshotFileInfo to be
            ' exactly FileInfo.
            If (((locationReferences.Item((offset + 2)).Name <> "Screenshot")  _
                        OrElse (locationReferences.Item((offset + 2)).Type IsNot GetType(Global.UiPath.Core.Image)))  _
                        OrElse ((locationReferences.Item((offset + 3)).Name <> "ScreenshotFileInfo")  _
                        OrElse (locationReferences.Item((offset + 3)).Type IsNot GetType(Global.System.IO.FileInfo)))) Then
                Return false
            End If
            ' With offset 2, level 1 checks indexes 2 and 3 for io_FilePath and in_Folder.
            Return TakeScreenshot_Expressions_TypedDataContext1.Validate(locationReferences, false, offset)
        End Function

    End Class

    ''' <summary>
    ''' Top level of the read-only chain and the only type placed in cache slot 1. It evaluates the
    ''' eight value expressions, IDs 1, 2, 4 and 6 to 10.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("UiPath.Workflow","6.0.0.0")>  _
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
    Private Class TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly
        Inherits TakeScreenshot_Expressions_TypedDataContext1_ForReadOnly

        Private locationsOffset As Integer

        Private Shared expectedLocationsCount As Integer

        Public Sub New(locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), activityContext As Global.System.Activities.ActivityContext, computelocationsOffset As Boolean)
            MyBase.New(locations, activityContext, false)
            If (computelocationsOffset = true) Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(locations As Global.System.Collections.Generic.IList(Of Global.System.Activities.Location), computelocationsOffset As Boolean)
            MyBase.New(locations, false)
            If (computelocationsOffset = true) Then
                Me.SetLocationsOffset((locations.Count - expectedLocationsCount))
            End If
        End Sub

        Public Sub New(locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference))
            MyBase.New(locationReferences)
        End Sub

        ''' <summary>
        ''' Read-only view of slot 2 plus the offset. It is read by ID 9.
        ''' </summary>
        Protected ReadOnly Property Screenshot As Global.UiPath.Core.Image
            Get
                Return CType(Me.GetVariableValue((2 + Me.locationsOffset)),Global.UiPath.Core.Image)
            End Get
        End Property

        ''' <summary>
        ''' Read-only view of slot 3 plus the offset. It is read by IDs 6 and 7.
        ''' </summary>
        Protected ReadOnly Property ScreenshotFileInfo As Global.System.IO.FileInfo
            Get
                Return CType(Me.GetVariableValue((3 + Me.locationsOffset)),Global.System.IO.FileInfo)
            End Get
        End Property

        Friend Shared Function GetCompiledDataContextCacheHelper(dataContextActivities As Object, activityContext As Global.System.Activities.ActivityContext, compiledRoot As Global.System.Activities.Activity, forImplementation As Boolean, compiledDataContextCount As Integer) As Global.System.Activities.XamlIntegration.CompiledDataContext()
            Return Global.System.Activities.XamlIntegration.CompiledDataContext.GetCompiledDataContextCache(dataContextActivities, activityContext, compiledRoot, forImplementation, compiledDataContextCount)
        End Function

        ''' <summary>
        ''' Passes the offset down to the read-only level 1, so that the path and folder properties
        ''' use the same shift.
        ''' </summary>
        Public Overridable Sub SetLocationsOffset(locationsOffsetValue As Integer)
            Me.locationsOffset = locationsOffsetValue
            MyBase.SetLocationsOffset(Me.locationsOffset)
        End Sub

        ''' <summary>
        ''' The tree calls the static String.IsNullOrEmpty(String) on the io_FilePath getter that is
        ''' declared on the read-only level 1.
        ''' </summary>
        Friend Function __Expr1GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTreeResult As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Boolean)) = Global.System.Linq.Expressions.Expression.Lambda(Of Global.System.Func(Of Boolean))(Global.System.Linq.Expressions.Expression.[Call](Nothing,GetType(String).GetMethod("IsNullOrEmpty", Global.System.Reflection.BindingFlags.Public Or (Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.[Static]), Nothing, New Global.System.Type(0) {GetType(String)}, Nothing),New Global.System.Linq.Expressions.Expression(0) {Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me,GetType(TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly)),GetType(TakeScreenshot_Expressions_TypedDataContext1_ForReadOnly).GetMethod("get_io_FilePath", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance, Nothing, New Global.System.Type(-1) {}, Nothing))}))
            Return Me.RewriteExpressionTree(expressionTreeResult)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
        Public Function __Expr1Get() As Boolean
            ' True for Nothing and for "". A path of only spaces is not empty, so it gives False.
            Return String.IsNullOrEmpty(io_FilePath)
        End Function

        Public Function ValueType___Expr1Get() As Boolean
            GetValueTypeValues
            Return __Expr1Get
        End Function

        ''' <summary>
        ''' The tree mirrors ID 2. It calls Path.Combine on in_Folder and a String.Concat of the
        ''' prefix, Now.ToString with the format string, and ".png".
        ''' </summary>
        Friend Function __Expr2GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTreeResult As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Global.System.Linq.Expressions.Expression.Lambda(Of Global.System.Func(Of String))(Global.System.Linq.Expressions.Expression.[Call](Nothing,GetType(Global.System.IO.Path).GetMethod("Combine", Global.System.Reflection.BindingFlags.Public Or (Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.[Static]), Nothing, New Global.System.Type(1) {GetType(String), GetType(String)}, Nothing),New Global.System.Linq.Expressions.Expression(1) {Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me,GetType(TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly)),GetType(TakeScreenshot_Expressions_TypedDataContext1_ForReadOnly).GetMethod("get_in_Folder", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance, Nothing, New Global.System.Type(-1) {}, Nothing)),Global.System.Linq.Expressions.Expression.[Call](Nothing,GetType(String).GetMethod("Concat", Global.System.Reflection.BindingFlags.Public Or (Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.[Static]), Nothing, New Global.System.Type(2) {GetType(String), GetType(String), GetType(String)}, Nothing),New Global.System.Linq.Expressions.Expression(2) {Global.System.Linq.Expressions.Expression.Constant("ExceptionScreenshot_",GetType(String)),Global.System.Linq.Expressions.Expression.[Call](Global.System.Linq.Expressions.Expression.[Property](Nothing,GetType(Global.Microsoft.VisualBasic.DateAndTime).GetMethod("get_Now", Global.System.Reflection.BindingFlags.Public Or (Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.[Static]), Nothing, New Global.System.Type(-1) {}, Nothing)),GetType(Global.System.DateTime).GetMethod("ToString", Global.System.Reflection.BindingFlags.Public Or (Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance), Nothing, New Global.System.Type(0) {GetType(String)}, Nothing),New Global.System.Linq.Expressions.Expression(0) {Global.System.Linq.Expressions.Expression.Constant("yyMMdd.hhmmss",GetType(String))}),Global.System.Linq.Expressions.Expression.Constant(".png",GetType(String))})}))
            Return Me.RewriteExpressionTree(expressionTreeResult)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
        Public Function __Expr2Get() As String
            ' The file name is ExceptionScreenshot_ plus the time in the yyMMdd.hhmmss pattern
            ' plus .png. In that pattern hh is the 12-hour clock, so times twelve hours apart give
            ' the same digits. With in_Folder set to Logs, the result is Logs joined by the
            ' directory separator to ExceptionScreenshot_ followed by that stamp and .png.
            Return Global.System.IO.Path.Combine(in_Folder, ((("ExceptionScreenshot_" _
                            + Now.ToString("yyMMdd.hhmmss")) _
                            + ".png")))
        End Function

        Public Function ValueType___Expr2Get() As String
            GetValueTypeValues
            Return __Expr2Get
        End Function

        ''' <summary>
        ''' The tree calls the FileInfo(String) constructor on the io_FilePath getter.
        ''' </summary>
        Friend Function __Expr4GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTreeResult As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.System.IO.FileInfo)) = Global.System.Linq.Expressions.Expression.Lambda(Of Global.System.Func(Of Global.System.IO.FileInfo))(Global.System.Linq.Expressions.Expression.[New](GetType(Global.System.IO.FileInfo).GetConstructor(Global.System.Reflection.BindingFlags.Public Or (Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance), Nothing, New Global.System.Type(0) {GetType(String)}, Nothing),New Global.System.Linq.Expressions.Expression(0) {Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me,GetType(TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly)),GetType(TakeScreenshot_Expressions_TypedDataContext1_ForReadOnly).GetMethod("get_io_FilePath", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance, Nothing, New Global.System.Type(-1) {}, Nothing))}))
            Return Me.RewriteExpressionTree(expressionTreeResult)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
        Public Function __Expr4Get() As Global.System.IO.FileInfo
            ' FileInfo throws for a Nothing or empty path. This is why ID 1 tests io_FilePath
            ' before ID 4 is used.
            Return New Global.System.IO.FileInfo(io_FilePath)
        End Function

        Public Function ValueType___Expr4Get() As Global.System.IO.FileInfo
            GetValueTypeValues
            Return __Expr4Get
        End Function

        ''' <summary>
        ''' The tree negates Directory.Exists applied to ScreenshotFileInfo.DirectoryName.
        ''' </summary>
        Friend Function __Expr6GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTreeResult As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Boolean)) = Global.System.Linq.Expressions.Expression.Lambda(Of Global.System.Func(Of Boolean))(Global.System.Linq.Expressions.Expression.Not(Global.System.Linq.Expressions.Expression.[Call](Nothing,GetType(Global.System.IO.Directory).GetMethod("Exists", Global.System.Reflection.BindingFlags.Public Or (Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.[Static]), Nothing, New Global.System.Type(0) {GetType(String)}, Nothing),New Global.System.Linq.Expressions.Expression(0) {Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me,GetType(TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly)),GetType(TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly).GetMethod("get_ScreenshotFileInfo", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance, Nothing, New Global.System.Type(-1) {}, Nothing)),GetType(Global.System.IO.FileInfo).GetMethod("get_DirectoryName", Global.System.Reflection.BindingFlags.Public Or (Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance), Nothing, New Global.System.Type(-1) {}, Nothing))})))
            Return Me.RewriteExpressionTree(expressionTreeResult)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
        Public Function __Expr6Get() As Boolean
            ' Directory.Exists returns False for a Nothing directory name, so this yields True in
            ' that case. A Nothing ScreenshotFileInfo throws instead.
            Return Not Global.System.IO.Directory.Exists(ScreenshotFileInfo.DirectoryName)
        End Function

        Public Function ValueType___Expr6Get() As Boolean
            GetValueTypeValues
            Return __Expr6Get
        End Function

        ''' <summary>
        ''' The tree reads DirectoryName from the ScreenshotFileInfo getter, with no method call.
        ''' </summary>
        Friend Function __Expr7GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTreeResult As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Global.System.Linq.Expressions.Expression.Lambda(Of Global.System.Func(Of String))(Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me,GetType(TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly)),GetType(TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly).GetMethod("get_ScreenshotFileInfo", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance, Nothing, New Global.System.Type(-1) {}, Nothing)),GetType(Global.System.IO.FileInfo).GetMethod("get_DirectoryName", Global.System.Reflection.BindingFlags.Public Or (Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance), Nothing, New Global.System.Type(-1) {}, Nothing)))
            Return Me.RewriteExpressionTree(expressionTreeResult)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
        Public Function __Expr7Get() As String
            ' For a path with no directory part, DirectoryName can be Nothing, and that value is
            ' passed on as is.
            Return ScreenshotFileInfo.DirectoryName
        End Function

        Public Function ValueType___Expr7Get() As String
            GetValueTypeValues
            Return __Expr7Get
        End Function

        ''' <summary>
        ''' The tree is the bare io_FilePath getter, like ID 3, but built from the read-only
        ''' context.
        ''' </summary>
        Friend Function __Expr8GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTreeResult As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of String)) = Global.System.Linq.Expressions.Expression.Lambda(Of Global.System.Func(Of String))(Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me,GetType(TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly)),GetType(TakeScreenshot_Expressions_TypedDataContext1_ForReadOnly).GetMethod("get_io_FilePath", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance, Nothing, New Global.System.Type(-1) {}, Nothing)))
            Return Me.RewriteExpressionTree(expressionTreeResult)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
        Public Function __Expr8Get() As String
            Return io_FilePath
        End Function

        Public Function ValueType___Expr8Get() As String
            GetValueTypeValues
            Return __Expr8Get
        End Function

        ''' <summary>
        ''' The tree reads Screenshot from the read-only context.
        ''' </summary>
        Friend Function __Expr9GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTreeResult As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Global.UiPath.Core.Image)) = Global.System.Linq.Expressions.Expression.Lambda(Of Global.System.Func(Of Global.UiPath.Core.Image))(Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me,GetType(TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly)),GetType(TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly).GetMethod("get_Screenshot", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance, Nothing, New Global.System.Type(-1) {}, Nothing)))
            Return Me.RewriteExpressionTree(expressionTreeResult)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
        Public Function __Expr9Get() As Global.UiPath.Core.Image
            Return Screenshot
        End Function

        Public Function ValueType___Expr9Get() As Global.UiPath.Core.Image
            GetValueTypeValues
            Return __Expr9Get
        End Function

        ''' <summary>
        ''' The tree concatenates the message with io_FilePath and converts the result to Object, to
        ''' match the Object type that ID 10 is registered with.
        ''' </summary>
        Friend Function __Expr10GetTree() As Global.System.Linq.Expressions.Expression
            Dim expressionTreeResult As Global.System.Linq.Expressions.Expression(Of Global.System.Func(Of Object)) = Global.System.Linq.Expressions.Expression.Lambda(Of Global.System.Func(Of Object))(Global.System.Linq.Expressions.Expression.Convert(Global.System.Linq.Expressions.Expression.[Call](Nothing,GetType(String).GetMethod("Concat", Global.System.Reflection.BindingFlags.Public Or (Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.[Static]), Nothing, New Global.System.Type(1) {GetType(String), GetType(String)}, Nothing),New Global.System.Linq.Expressions.Expression(1) {Global.System.Linq.Expressions.Expression.Constant("Screenshot saved at: ",GetType(String)),Global.System.Linq.Expressions.Expression.[Property](Global.System.Linq.Expressions.Expression.Constant(Me,GetType(TakeScreenshot_Expressions_TypedDataContext2_ForReadOnly)),GetType(TakeScreenshot_Expressions_TypedDataContext1_ForReadOnly).GetMethod("get_io_FilePath", Global.System.Reflection.BindingFlags.NonPublic Or Global.System.Reflection.BindingFlags.Instance, Nothing, New Global.System.Type(-1) {}, Nothing))}),GetType(Object)))
            Return Me.RewriteExpressionTree(expressionTreeResult)
        End Function

        <Global.System.Diagnostics.DebuggerHiddenAttribute()>  _
        Public Function __Expr10Get() As Object
            ' String concatenation treats a Nothing io_FilePath as empty, so no exception is
            ' raised.
            Return "Screenshot saved at: " + io_FilePath
        End Function

        Public Function ValueType___Expr10Get() As Object
            GetValueTypeValues
            Return __Expr10Get
        End Function

        ''' <summary>
        ''' The same layout check as the read-write level 2, against the last 4 references. It
        ''' stores 4 in the read-only chain's own shared count.
        ''' </summary>
        Public Shared Function Validate(locationReferences As Global.System.Collections.Generic.IList(Of Global.System.Activities.LocationReference), validateLocationCount As Boolean, offset As Integer) As Boolean
            If ((validateLocationCount = true)  _
                        AndAlso (CType(locationReferences,Global.System.Collections.Generic.ICollection(Of Global.System.Activities.LocationReference)).Count < 4)) Then
                Return false
            End If
            If (validateLocationCount = true) Then
                offset = (CType(locationReferences,Global.System.Collections.Generic.ICollection(Of Global.System.Activities.LocationReference)).Count - 4)
            End If
            expectedLocationsCount = 4
            If (((locationReferences.Item((offset + 2)).Name <> "Screenshot")  _
                        OrElse (locationReferences.Item((offset + 2)).Type IsNot GetType(Global.UiPath.Core.Image)))  _
                        OrElse ((locationReferences.Item((offset + 3)).Name <> "ScreenshotFileInfo")  _
                        OrElse (locationReferences.Item((offset + 3)).Type IsNot GetType(Global.System.IO.FileInfo)))) Then
                Return false
            End If
            ' Continues to the read-only level 1 at the same offset, with counting turned off.
            Return TakeScreenshot_Expressions_TypedDataContext1_ForReadOnly.Validate(locationReferences, false, offset)
        End Function

    End Class

End Class
