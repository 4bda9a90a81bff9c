''' <summary>
''' Does the workflow runtime's part for the TakeScreenshot workflow: declares its arguments and
''' variables, and runs its steps, each expression through the compiled expression root.
''' </summary>
Public Module Program

    ''' <summary>
    ''' The first argument is the folder and the optional second is the file path; when the second
    ''' is absent, Run gets Nothing and builds a name of its own.
    ''' </summary>
    Public Sub Main(args As String())
        Console.WriteLine(Run(args(0), If(args.Length > 1, args(1), Nothing)))
    End Sub

    ''' <summary>
    ''' Saves the screenshot and returns the message that the workflow logs.
    ''' </summary>
    Public Function Run(inFolder As String, filePath As String) As Object
        ' All the steps below evaluate through this one expression root, which is built around
        ' this activity, and through this one context.
        Dim rootActivity As New Global.System.Activities.Activity()
        Dim expressions As New Namespace_852f.TakeScreenshot_Expressions(rootActivity)
        Dim activityContext As New Global.System.Activities.ActivityContext()
        ' The compiled expressions resolve only against a list with these names and types, so a
        ' renamed or retyped variable makes evaluate throw.
        Dim references As New List(Of Global.System.Activities.LocationReference) From {
            New Global.System.Activities.LocationReference("io_FilePath", GetType(String)),
            New Global.System.Activities.LocationReference("in_Folder", GetType(String)),
            New Global.System.Activities.LocationReference("Screenshot", GetType(UiPath.Core.Image)),
            New Global.System.Activities.LocationReference("ScreenshotFileInfo", GetType(FileInfo))}
        ' Seeds the two arguments; a Nothing filePath is caught by the IsNullOrEmpty step below,
        ' just as an empty one is.
        activityContext.GetLocation(references(0)).Value = filePath
        activityContext.GetLocation(references(1)).Value = inFolder

        ' Looks an expression up by result type, exact text and reference flag, then runs it
        ' against this context. With isReference True the result is a Location whose Value setter
        ' writes the variable; otherwise it is the value itself.
        Dim evaluate = Function(expressionText As String, type As Type, isReference As Boolean) As Object
                           Dim expressionId As Integer
                           If Not expressions.CanExecuteExpression(type, expressionText, isReference, references, expressionId) Then
                               Throw New InvalidOperationException("No compiled expression for: " & expressionText)
                           End If
                           Return expressions.InvokeExpression(expressionId, references, activityContext)
                       End Function

        ' With no path given, this builds one in in_Folder: ExceptionScreenshot_, then a
        ' yyMMdd.hhmmss timestamp (six digits, a dot, six digits), then .png. It writes that back
        ' to io_FilePath so the save and the message both use it.
        If CBool(evaluate("String.IsNullOrEmpty(io_FilePath)", GetType(Boolean), False)) Then
            CType(evaluate("io_FilePath", GetType(String), True), Global.System.Activities.Location).Value = evaluate("Path.Combine(in_Folder, ""ExceptionScreenshot_""+Now.ToString(""yyMMdd.hhmmss"")+"".png"")", GetType(String), False)
        End If
        CType(evaluate("ScreenshotFileInfo", GetType(FileInfo), True), Global.System.Activities.Location).Value = evaluate("New FileInfo(io_FilePath)", GetType(FileInfo), False)
        ' Creates the folder before the save so the file can be written there; CreateDirectory
        ' also makes any missing parent folders.
        If CBool(evaluate("Not Directory.Exists(ScreenshotFileInfo.DirectoryName)", GetType(Boolean), False)) Then
            Directory.CreateDirectory(CStr(evaluate("ScreenshotFileInfo.DirectoryName", GetType(String), False)))
        End If
        CType(evaluate("Screenshot", GetType(UiPath.Core.Image), True), Global.System.Activities.Location).Value = New UiPath.Core.Image()
        ' Reads io_FilePath after the steps above, so the path is either the given one or the
        ' generated one.
        CType(evaluate("Screenshot", GetType(UiPath.Core.Image), False), UiPath.Core.Image).Save(CStr(evaluate("io_FilePath", GetType(String), False)))
        Return evaluate("""Screenshot saved at: ""+io_FilePath", GetType(Object), False)
    End Function

End Module
