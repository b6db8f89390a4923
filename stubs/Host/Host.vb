' Stand-in for the CAD system: the session that holds the open drawing, the command line
' (prompts read their answers from the input, WriteMessage prints to the output), the loaded
' plug-in with its <CommandMethod> routines, and the message boxes the plug-in shows.
Imports System.Collections.Concurrent
Imports System.Reflection
Imports Autodesk.AutoCAD.Runtime

Namespace StandIn

    Public Module Host
        Public Drawing As New Drawing
        Public DrawingPath As String = ""
        Public Output As IO.TextWriter = Console.Out
        Public Input As New BlockingCollection(Of String)
        Public InputEnded As Boolean
        Public ReadOnly Messages As New List(Of String)

        Private plugin As IExtensionApplication
        Private ReadOnly commands As New Dictionary(Of String, MethodInfo)(StringComparer.OrdinalIgnoreCase)
        Private WithEvents watcher As Timer

        ''' <summary>Opens a drawing file; its settings become the global settings. The temp
        ''' folder is created when missing.</summary>
        Public Sub Open(path As String)
            DrawingPath = path
            Drawing = Drawing.Load(path)
            IO.Directory.CreateDirectory(FullPath(Drawing.Settings.TempPath).Replace("\"c, "/"c))
        End Sub

        ''' <summary>A folder or file of the settings as the CAD shows it: given relative to the
        ''' drawing's folder, it is made absolute and written with backslashes.</summary>
        Public Function FullPath(p As String) As String
            If p = "" OrElse p.StartsWith("\") OrElse DrawingPath = "" Then Return p
            Dim folder = IO.Path.GetDirectoryName(IO.Path.GetFullPath(DrawingPath))
            Return IO.Path.GetFullPath(IO.Path.Combine(folder, p.Replace("\"c, "/"c))).Replace("/"c, "\"c)
        End Function

        Public Sub Save()
            If DrawingPath <> "" Then Drawing.Save(DrawingPath)
        End Sub

        ''' <summary>Loads the plug-in: creates its IExtensionApplication, calls Initialize and
        ''' registers every method marked with a CommandMethod attribute.</summary>
        Public Sub LoadPlugIn(asm As Assembly)
            commands.Clear()
            For Each t In asm.GetTypes()
                If GetType(IExtensionApplication).IsAssignableFrom(t) AndAlso Not t.IsAbstract Then
                    plugin = CType(Activator.CreateInstance(t), IExtensionApplication)
                End If
                For Each m In t.GetMethods(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static)
                    For Each a As CommandMethodAttribute In m.GetCustomAttributes(GetType(CommandMethodAttribute), False)
                        commands(a.GlobalName) = m
                    Next
                Next
            Next
            If plugin IsNot Nothing Then plugin.Initialize()
            If watcher Is Nothing Then
                watcher = New Timer With {.Interval = 50}
                watcher.Start()
            End If
        End Sub

        Public Function IsCommand(name As String) As Boolean
            Return commands.ContainsKey(name.Trim())
        End Function

        ''' <summary>Runs the routine registered under the command name.</summary>
        Public Sub RunCommand(name As String)
            Dim m = commands(name.Trim())
            Dim target As Object = Nothing
            If Not m.IsStatic Then
                target = If(m.DeclaringType.IsInstanceOfType(plugin), plugin, Activator.CreateInstance(m.DeclaringType))
            End If
            Try
                m.Invoke(target, Nothing)
            Catch ex As TargetInvocationException
                Output.WriteLine("Exception in " & name & ": " & ex.InnerException.ToString())
            End Try
        End Sub

        ''' <summary>Prints a prompt and waits for the next input line, keeping the windows alive.</summary>
        Public Function Prompt(text As String) As String
            text = text.TrimStart(ChrW(13), ChrW(10))
            Output.Write(If(text.EndsWith(" "), text, text & " "))
            Dim line As String = Nothing
            Do Until Input.TryTake(line, 20)
                If Input.IsAddingCompleted Then
                    ' The first prompt after the end of the input is answered empty; a further
                    ' one cancels the command, as nobody is left to answer it.
                    If InputEnded Then Throw New OperationCanceledException("input ended")
                    InputEnded = True
                    Output.WriteLine()
                    Return ""
                End If
                Application.DoEvents()
            Loop
            Output.WriteLine(line)
            Return line
        End Function

        Public Sub WriteMessage(text As String)
            Output.Write(text)
        End Sub

        ''' <summary>A message box of the plug-in is shown on the output and pressed (they all
        ''' have the one OK button). A folder browser asks for the folder as a prompt: the next
        ''' input line is the chosen folder, an empty line cancels.</summary>
        Private Sub watcher_Tick(sender As Object, e As EventArgs) Handles watcher.Tick
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                Dim owner = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)
                If owner IsNot Nothing AndAlso TypeOf owner.GetValue(f) Is FolderBrowserDialog AndAlso f.Visible AndAlso f.Tag Is Nothing Then
                    f.Tag = "shown"
                    Dim folder = Prompt("Select folder")
                    CType(owner.GetValue(f), FolderBrowserDialog).SelectedPath = folder
                    f.DialogResult = If(folder = "", DialogResult.Cancel, DialogResult.OK)
                    f.Close()
                    ' Mono shows the same form at the next browse.
                    f.Tag = Nothing
                End If
                Dim fld = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If fld IsNot Nothing AndAlso f.Visible AndAlso f.Tag Is Nothing Then
                    f.Tag = "shown"
                    Dim text = CStr(fld.GetValue(f))
                    Messages.Add(text)
                    Output.WriteLine("[" & f.Text & "] " & text.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf & "  "))
                    f.DialogResult = DialogResult.OK
                    f.Close()
                End If
            Next
        End Sub

        ''' <summary>The user's hand on the newest open dialog with the control: "NAME" presses the button NAME,
        ''' "NAME=value" sets the text, check state or selected index of the control NAME.
        ''' Returns False when no open dialog has such a control.</summary>
        Public Function OperateDialog(line As String) As Boolean
            Dim name = line, value As String = Nothing
            Dim eq = line.IndexOf("="c)
            If eq > 0 Then name = line.Substring(0, eq).Trim() : value = line.Substring(eq + 1)
            For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                Dim found = f.Controls.Find(name, True)
                If found.Length = 0 Then Continue For
                Dim c = found(0)
                Dim reading = value Is Nothing AndAlso Not TypeOf c Is ButtonBase
                If Not c.Visible OrElse Not (c.Enabled OrElse reading) Then
                    Output.WriteLine(c.Name & " is not visible or not enabled.")
                ElseIf reading Then
                    Output.WriteLine(c.Name & "=" & c.Text)
                ElseIf value Is Nothing Then
                    If TypeOf c Is Button Then CType(c, Button).PerformClick()
                    If TypeOf c Is RadioButton Then CType(c, RadioButton).Checked = True
                    If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = Not CType(c, CheckBox).Checked
                ElseIf TypeOf c Is CheckBox Then
                    CType(c, CheckBox).Checked = CBool(value)
                ElseIf TypeOf c Is RadioButton Then
                    CType(c, RadioButton).Checked = CBool(value)
                ElseIf TypeOf c Is ComboBox Then
                    CType(c, ComboBox).SelectedIndex = CInt(value)
                ElseIf TypeOf c Is TabControl Then
                    CType(c, TabControl).SelectedIndex = CInt(value)
                Else
                    c.Text = value
                End If
                Return True
            Next
            Return False
        End Function
    End Module

End Namespace
