Imports System.Reflection
Imports System.Threading

''' <summary>
''' Drives the program's modal dialogs as a user would, from a Windows Forms timer on the dialogs'
''' own thread: each step waits until the top open form is of its type, then acts on it.
''' </summary>
Friend Module UI

  Friend Class FormStep
    Public FormType As String
    Public Act As Action(Of Form)
  End Class

  Function OnForm(FormType As String, Act As Action(Of Form)) As FormStep
    Return New FormStep With {.FormType = FormType, .Act = Act}
  End Function

  ''' <summary>
  ''' Runs Start on an STA thread while the steps are taken in turn. A failing step, or forms
  ''' still open after 30 seconds, closes every form and fails the test.
  ''' </summary>
  Sub Run(Start As Action, ParamArray Steps() As FormStep)
    Dim Failure As Exception = Nothing, Index = 0, Seen As New HashSet(Of Form)
    Dim Worker As New Thread(
      Sub()
        Dim Began = Date.Now
        Using Timer As New System.Windows.Forms.Timer With {.Interval = 200}
          AddHandler Timer.Tick,
            Sub()
              Dim Forms = Application.OpenForms
              If Forms.Count = 0 Then Return
              Dim Top = Forms(Forms.Count - 1)
              If Failure Is Nothing AndAlso (Date.Now - Began).TotalSeconds > 30 Then
                Failure = New TimeoutException("Still open: " & Top.Text & If(Index < Steps.Length, ", waiting for " & Steps(Index).FormType, ""))
              End If
              If Failure IsNot Nothing Then
                Top.Close()
              ElseIf Index < Steps.Length AndAlso Top.GetType().Name = Steps(Index).FormType Then
                Dim Current = Steps(Index)
                Index += 1
                Seen.Add(Top)
                Top.BeginInvoke(Sub()
                                  Try
                                    Current.Act(Top)
                                  Catch ex As Exception
                                    Failure = ex
                                  End Try
                                End Sub)
              End If
            End Sub
          Timer.Start()
          Try
            Start()
          Catch ex As Exception
            Failure = ex
          End Try
        End Using
        ' Mono's forms that are left to the finalizer throw there, on a thread without their fonts.
        For Each Form In Seen
          Form.Dispose()
        Next
      End Sub)
    Worker.SetApartmentState(ApartmentState.STA)
    Worker.Start()
    Assert.True(Worker.Join(60000), "The dialog thread did not end")
    If Failure IsNot Nothing Then Throw New Exception("UI step failed", Failure)
    Assert.Equal(Steps.Length, Index)
  End Sub

  ''' <summary>Checks that a message box shows the expected text, then closes it.</summary>
  Function Message(Expected As String) As FormStep
    Return OnForm("MessageBoxForm", Sub(Box)
                                      Assert.Contains(Expected, MessageText(Box))
                                      Box.Close()
                                    End Sub)
  End Function

  ''' <summary>Presses Katkesta on the report dialog.</summary>
  Friend ReadOnly Cancel As FormStep = OnForm("frmReport", Sub(Form) CType(Form, frmReport).cmdCancel.PerformClick())

  ''' <summary>The text of a message box; Mono's message box form keeps it in a private field.</summary>
  Function MessageText(Box As Form) As String
    Return String.Join(vbLf, From Field In Box.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                             Where Field.FieldType Is GetType(String) Select CStr(Field.GetValue(Box)))
  End Function

  ''' <summary>Points USERPROFILE, where Problem.ini is kept, at a new empty folder.</summary>
  Function NewProfile() As String
    Dim Folder = Path.Combine(Path.GetTempPath(), "SAFProblemNET-" & Guid.NewGuid().ToString("N"))
    Directory.CreateDirectory(Folder)
    Environment.SetEnvironmentVariable("USERPROFILE", Folder)
    Return Folder
  End Function

End Module
