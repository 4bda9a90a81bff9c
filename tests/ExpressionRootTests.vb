''' <summary>
''' Checks the compiled expression root of the TakeScreenshot workflow. Each of its eleven
''' expression texts resolves to a fixed id from 0 to 10, but only for the exact text, result type,
''' reference flag and variable names and types; any difference gives -1. Invocation reads and
''' writes the variables from a plain list of locations by position, and the positions follow the
''' reference list last passed to CanExecuteExpression. xUnit builds a new instance for each test,
''' so each test starts with a fresh expression root.
''' </summary>
Public Class ExpressionRootTests

    Private ReadOnly expressions As New Namespace_852f.TakeScreenshot_Expressions(New Global.System.Activities.Activity())

    ''' <summary>
    ''' The workflow's four variables, behind the given outer ones.
    ''' </summary>
    Private Shared Function References(ParamArray outer As Global.System.Activities.LocationReference()) As List(Of Global.System.Activities.LocationReference)
        ' Outer references come first, so with no arguments the list is exactly the workflow's
        ' four variables in the order Program uses.
        Dim list As New List(Of Global.System.Activities.LocationReference)(outer)
        list.Add(New Global.System.Activities.LocationReference("io_FilePath", GetType(String)))
        list.Add(New Global.System.Activities.LocationReference("in_Folder", GetType(String)))
        list.Add(New Global.System.Activities.LocationReference("Screenshot", GetType(UiPath.Core.Image)))
        list.Add(New Global.System.Activities.LocationReference("ScreenshotFileInfo", GetType(FileInfo)))
        Return list
    End Function

    Private Shared Function Locations(ParamArray values As Object()) As List(Of Global.System.Activities.Location)
        ' One Location per value, in order, so slot i of the result holds values(i).
        Return values.Select(Function(value) New Global.System.Activities.Location With {.Value = value}).ToList()
    End Function

    Private Function Resolve(type As Type, expressionText As String, isReference As Boolean, references As IList(Of Global.System.Activities.LocationReference)) As Integer
        Dim expressionId As Integer
        Dim found = expressions.CanExecuteExpression(type, expressionText, isReference, references, expressionId)
        ' Ties the Boolean to the out id: a hit must give an id of 0 or more, and a miss a
        ' negative one.
        Assert.Equal(found, expressionId >= 0)
        Return expressionId
    End Function

    <Fact>
    Public Sub EachExpressionTextResolvesToItsId()
        ' Each tuple's position in the array is its expected id. io_FilePath and Screenshot each
        ' appear twice, as a reference (ids 3 and 0) and as a value (ids 8 and 9), so the
        ' reference flag is part of the key.
        Dim texts = {
            ("Screenshot", GetType(UiPath.Core.Image), True),
            ("String.IsNullOrEmpty(io_FilePath)", GetType(Boolean), False),
            ("Path.Combine(in_Folder, ""ExceptionScreenshot_""+Now.ToString(""yyMMdd.hhmmss"")+"".png"")", GetType(String), False),
            ("io_FilePath", GetType(String), True),
            ("New FileInfo(io_FilePath)", GetType(FileInfo), False),
            ("ScreenshotFileInfo", GetType(FileInfo), True),
            ("Not Directory.Exists(ScreenshotFileInfo.DirectoryName)", GetType(Boolean), False),
            ("ScreenshotFileInfo.DirectoryName", GetType(String), False),
            ("io_FilePath", GetType(String), False),
            ("Screenshot", GetType(UiPath.Core.Image), False),
            ("""Screenshot saved at: ""+io_FilePath", GetType(Object), False)}
        For expectedId = 0 To 10
            Dim text = texts(expectedId)
            Assert.Equal(expectedId, Resolve(text.Item2, text.Item1, text.Item3, References()))
        Next
    End Sub

    <Fact>
    Public Sub TextNameOrTypeThatDiffersResolvesToNothing()
        ' A single extra space inside the parentheses gives -1, so the text must match character
        ' for character.
        Assert.Equal(-1, Resolve(GetType(Boolean), "String.IsNullOrEmpty( io_FilePath)", False, References()))
        ' The same text asked for as Object instead of String gives -1, so the result type is part
        ' of the key.
        Assert.Equal(-1, Resolve(GetType(Object), "io_FilePath", False, References()))
        Dim renamed = References()
        ' Renaming in_Folder breaks the lookup even for an expression that reads only io_FilePath,
        ' so every variable in the list must match.
        renamed(1) = New Global.System.Activities.LocationReference("in_Directory", GetType(String))
        Assert.Equal(-1, Resolve(GetType(String), "io_FilePath", False, renamed))
        Dim retyped = References()
        ' The name stays the same and only the type changes to String, and that alone gives -1.
        retyped(3) = New Global.System.Activities.LocationReference("ScreenshotFileInfo", GetType(String))
        Assert.Equal(-1, Resolve(GetType(FileInfo), "ScreenshotFileInfo", True, retyped))
        ' Skip(1) drops io_FilePath itself, so the expression that reads it cannot resolve.
        Assert.Equal(-1, Resolve(GetType(String), "io_FilePath", True, References().Skip(1).ToList()))
        Dim expressionId As Integer
        ' The overload without a result type finds no match for this text and sets the id to -1.
        Assert.False(expressions.CanExecuteExpression("io_FilePath", False, References(), expressionId))
        Assert.Equal(-1, expressionId)
    End Sub

    <Fact>
    Public Sub OuterVariablesAheadShiftTheSlotsRead()
        ' Six references: an outer Integer, an outer in_Folder, then the four workflow variables,
        ' so io_FilePath now sits at index 2.
        Dim outerFirst = References(New Global.System.Activities.LocationReference("outer", GetType(Integer)), New Global.System.Activities.LocationReference("in_Folder", GetType(String)))
        ' The id stays 3, because ids depend on the text and not on where the variable sits.
        Assert.Equal(3, Resolve(GetType(String), "io_FilePath", True, outerFirst))
        Assert.Equal(10, Resolve(GetType(Object), """Screenshot saved at: ""+io_FilePath", False, outerFirst))
        ' Slot 2 ("a.png") is io_FilePath, slot 1 is the outer in_Folder and slot 3 is the
        ' workflow's own in_Folder.
        Dim values = Locations(1, "outer folder", "a.png", "folder", Nothing, Nothing)
        CType(expressions.InvokeExpression(3, values), Global.System.Activities.Location).Value = "b.png"
        ' The write through reference expression 3 landed in slot 2, not slot 0, because resolving
        ' against outerFirst moved the slot.
        Assert.Equal("b.png", CStr(values(2).Value))
        ' Value expression 10 reads the updated slot: "Screenshot saved at: " + "b.png".
        Assert.Equal("Screenshot saved at: b.png", CStr(expressions.InvokeExpression(10, values)))
    End Sub

    <Fact>
    Public Sub InvokeEvaluatesFromPlainLocations()
        ' Resolving against the plain four-variable list puts io_FilePath back in slot 0 for the
        ' invocations below.
        Resolve(GetType(String), "io_FilePath", True, References())
        Resolve(GetType(String), "io_FilePath", False, References())
        ' io_FilePath is empty, so expression 1 (IsNullOrEmpty) gives True; in_Folder is "shots".
        Dim values = Locations("", "shots", Nothing, Nothing)
        Assert.True(CBool(expressions.InvokeExpression(1, values)))
        ' The / is the separator Path.Combine puts between in_Folder and the file name; the digits
        ' are the yyMMdd.hhmmss timestamp.
        Assert.Matches("^shots/ExceptionScreenshot_\d{6}\.\d{6}\.png$", CStr(expressions.InvokeExpression(2, values)))
        CType(expressions.InvokeExpression(3, values), Global.System.Activities.Location).Value = "shots/a.png"
        Assert.Equal("shots/a.png", CStr(values(0).Value))
        ' Reference expression 3 and value expression 1 share slot 0, so after the write the path
        ' is no longer empty.
        Assert.False(CBool(expressions.InvokeExpression(1, values)))
    End Sub

    <Fact>
    Public Sub ExpressionTreeMakesTheSameCall()
        ' Id 2 is the Path.Combine expression; its tree is a lambda whose body is the call itself.
        Dim tree = CType(expressions.GetExpressionTreeForExpression(2, References()), LambdaExpression)
        Dim combine = CType(tree.Body, MethodCallExpression)
        Assert.Equal(GetType(Path).GetMethod("Combine", {GetType(String), GetType(String)}), combine.Method)
        ' The folder argument is a plain member access named in_Folder, not a location read.
        Assert.Equal("in_Folder", CType(combine.Arguments(0), MemberExpression).Member.Name)
        For expressionId = 0 To 10
            Assert.IsAssignableFrom(Of LambdaExpression)(expressions.GetExpressionTreeForExpression(expressionId, References()))
        Next
        ' An id past 10 gives Nothing rather than throwing.
        Assert.Null(expressions.GetExpressionTreeForExpression(11, References()))
    End Sub

End Class
