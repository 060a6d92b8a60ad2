<Assembly: Apartment(Threading.ApartmentState.STA)>

''' <summary>
''' Drives the program as a user would: a known state before each test, modal dialogs and message
''' boxes answered when they show, protected event raisers called for events a click would raise.
''' </summary>
Public Module Driver
    Public RepoRoot As String
    Public Answered As New List(Of String)      'buttons clicked in the message boxes answered
    Private armed As New List(Of Timer)

    Public Function AppFile(ByVal sName As String) As String
        Return IO.Path.Combine(IO.Path.GetDirectoryName(GetType(WebTV).Assembly.Location), sName)     'beside the executable
    End Function

    Public Function PlayedLog() As String
        Return IO.Path.Combine(RepoRoot, "played.log")
    End Function

    ''' <summary>Clears the settings, the saved list and played.log; players run from the repo root.</summary>
    Public Sub Reset()
        For Each t As Timer In armed
            t.Dispose()
        Next
        armed.Clear()
        Answered.Clear()
        RepoRoot = AppDomain.CurrentDomain.BaseDirectory
        While Not IO.Directory.Exists(IO.Path.Combine(RepoRoot, "stubs"))
            RepoRoot = IO.Path.GetDirectoryName(RepoRoot.TrimEnd("/"c))
        End While
        Environment.CurrentDirectory = RepoRoot
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\WebTV", False)
        IO.File.Delete(AppFile("WebTVList.xml"))
        IO.File.WriteAllText(PlayedLog(), "")
    End Sub

    Public Function Start() As WebTV
        Dim f As New WebTV
        f.Show()
        Return f
    End Function

    ''' <summary>Runs action on the next open form that matches, once it shows.</summary>
    Public Sub WhenShown(ByVal match As Func(Of Form, Boolean), ByVal action As Action(Of Form))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim found As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(match)
                               If found Is Nothing Then Return
                               t.Stop()
                               action(found)
                           End Sub
        armed.Add(t)
        t.Start()
    End Sub

    ''' <summary>Answers the next message box with the button captioned sButton.</summary>
    Public Sub Answer(ByVal sButton As String)
        WhenShown(Function(f) f.GetType().Name = "MessageBoxForm",
                  Sub(f)
                      Answered.Add(sButton)
                      f.Controls.OfType(Of Button)().First(Function(b) b.Text = sButton).PerformClick()
                  End Sub)
    End Sub

    ''' <summary>Runs action in the next dialog of type T, then closes it.</summary>
    Public Sub InDialog(Of T As Form)(ByVal action As Action(Of T))
        WhenShown(Function(f) TypeOf f Is T,
                  Sub(f)
                      Try
                          action(CType(f, T))
                      Finally
                          f.Close()
                      End Try
                  End Sub)
    End Sub

    ''' <summary>Raises an event through its protected On... method, as the control does.</summary>
    Public Sub Raise(ByVal target As Object, ByVal sMethod As String, ByVal e As EventArgs)
        target.GetType().GetMethod(sMethod, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(target, {e})
    End Sub

    Public Sub Activate(ByVal lv As ListView, ByVal iItem As Integer)
        lv.Items(iItem).Selected = True
        Raise(lv, "OnItemActivate", EventArgs.Empty)
    End Sub

    ''' <summary>Waits for the stand-in players to write n lines to played.log.</summary>
    Public Function Played(ByVal n As Integer) As String()
        Dim lines As String() = {}
        For i As Integer = 1 To 100
            lines = IO.File.ReadAllLines(PlayedLog())
            If lines.Length >= n Then Exit For
            Threading.Thread.Sleep(50)
        Next
        Return lines
    End Function

    ''' <summary>Closes the main window, answering No if it asks to save; the next Reset disarms the answer.</summary>
    Public Sub Quit(ByVal f As WebTV)
        If Not f.IsDisposed Then
            Answer("No")
            f.Close()
        End If
    End Sub
End Module
