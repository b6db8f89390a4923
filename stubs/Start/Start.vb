' The start program: plays the CAD's part for the plug-in and no more. It opens the drawing,
' loads the plug-in DLL and calls Initialize, then reads lines from its input: a command name
' runs that <CommandMethod> routine, a line naming a control of an open dialog operates it
' (see StandIn.Host.OperateDialog), QUIT ends. Prompts take the next line as their answer.
' When the input ends the drawing is saved back to its file.
Imports System.Reflection

Namespace StandIn
    Module Start
        <STAThread>
        Function Main(args As String()) As Integer
            If args.Length < 2 Then
                Console.Error.WriteLine("usage: Start.exe PLUGIN.dll DRAWING.xml")
                Return 2
            End If
            Host.Open(args(1))
            Host.LoadPlugIn(Assembly.LoadFrom(args(0)))
            Console.WriteLine("Drawing " & Host.Drawing.Name & " open, " & Host.Drawing.Objects.Count & " objects.")

            Dim reader As New Threading.Thread(
                Sub()
                    Dim line = Console.ReadLine()
                    Do While line IsNot Nothing
                        Host.Input.Add(line)
                        line = Console.ReadLine()
                    Loop
                    Host.Input.CompleteAdding()
                End Sub) With {.IsBackground = True}
            reader.Start()

            Do
                Dim line As String = Nothing
                If Host.Input.TryTake(line, 20) Then
                    line = line.Trim()
                    If line.Equals("QUIT", StringComparison.OrdinalIgnoreCase) Then Exit Do
                    Console.WriteLine("Command: " & line)
                    If line = "" Then
                    ElseIf Host.IsCommand(line) Then
                        Host.RunCommand(line)
                    ElseIf Not Host.OperateDialog(line) Then
                        Console.WriteLine("Unknown command """ & line & """.")
                    End If
                ElseIf Host.Input.IsCompleted Then
                    Exit Do
                End If
                Application.DoEvents()
            Loop
            Host.Save()
            Console.WriteLine("Drawing saved to " & Host.DrawingPath & ".")
            Return 0
        End Function
    End Module
End Namespace
