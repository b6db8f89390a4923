' Test helper: runs the plug-in's commands in the host stand-in as the start program does, on
' one window thread, with the prompts' answers given in advance.
Imports System.Collections.Concurrent
Imports System.Threading
Imports StandIn

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Session
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ui As Thread

    ''' <summary>Runs the action on the window thread and waits for it.</summary>
    Public Sub OnUi(action As Action)
        If ui Is Nothing Then
            ui = New Thread(
                Sub()
                    Host.LoadPlugIn(GetType(ProSteelTools.JalmetraStarter).Assembly)
                    Do
                        Dim a As Action = Nothing
                        If work.TryTake(a, 20) Then a()
                        Application.DoEvents()
                    Loop
                End Sub) With {.IsBackground = True}
            ui.SetApartmentState(ApartmentState.STA)
            ui.Start()
        End If
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        work.Add(Sub()
                     Try
                         action()
                     Catch ex As Exception
                         failure = ex
                     End Try
                     done.Set()
                 End Sub)
        If Not done.Wait(60000) Then Throw New TimeoutException()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>A fresh drawing with its own temp folder, opened in the stand-in.</summary>
    Public Function NewDrawing() As Drawing
        Dim d As New Drawing
        Dim root = IO.Path.Combine(IO.Path.GetTempPath(), "pst-tests", Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(root)
        ' The CAD gives its folders with backslashes (MONO_IOMAP=all maps them).
        d.Settings.TempPath = root.Replace("/", "\")
        d.Settings.ResourcePath = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src")).Replace("/", "\")
        Host.Drawing = d
        Host.DrawingPath = ""
        Host.Messages.Clear()
        Return d
    End Function

    Public Function AddPart(d As Drawing, handle As Long, objectType As Integer, Optional name As String = "") As SteelObject
        Dim o As New SteelObject With {.Handle = handle, .ObjectType = objectType, .Name = name}
        d.Objects.Add(o)
        Return o
    End Function

    ''' <summary>Types the lines (a command, answers, dialog operations) as the start program
    ''' takes them and returns what the command line showed.</summary>
    Public Function Type(ParamArray lines As String()) As String
        Dim out As New IO.StringWriter
        OnUi(Sub()
                 Host.Output = out
                 Host.InputEnded = False
                 Host.Input = New BlockingCollection(Of String)
                 For Each l In lines
                     Host.Input.Add(l)
                 Next
                 Host.Input.CompleteAdding()
                 Dim line As String = Nothing
                 Do While Host.Input.TryTake(line)
                     If Host.IsCommand(line) Then
                         Host.RunCommand(line)
                     ElseIf Not Host.OperateDialog(line) Then
                         Throw New ArgumentException("neither command nor control: " & line)
                     End If
                 Loop
                 Application.DoEvents()
             End Sub)
        Return out.ToString()
    End Function
End Module
