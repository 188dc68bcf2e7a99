''' <summary>
''' Each test starts Form1 in a folder of its own, with a fresh copy of velveRen.ini, and answers the
''' dialogs the program opens. The registry is the fresh seed that tests/run hands to the whole run.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Protected Form As velveRen.Form1

    Protected Sub New()
        IO.Directory.CreateDirectory(Dir)
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "velveRen.ini"), Ini)
        Environment.CurrentDirectory = Dir
    End Sub

    Protected ReadOnly Property Ini As String
        Get
            Return IO.Path.Combine(Dir, "velveRen.ini")
        End Get
    End Property

    ''' <summary>Starts Form1 and shows the tab whose buttons the test clicks, as a user must.</summary>
    Protected Function Start(Optional ByVal tab As Integer = 0) As velveRen.Form1
        Form = New velveRen.Form1()
        Form.Show()
        Form.ShellExt.SelectedIndex = tab
        Return Form
    End Function

    ''' <summary>Runs action, answers the dialog it opens with result and returns the dialog's title (Nothing when none opened).</summary>
    Protected Function Answer(ByVal result As DialogResult, ByVal action As Action) As String
        Return Answer(action, Sub(dialog) dialog.DialogResult = result)
    End Function

    Protected Function Answer(ByVal action As Action, ByVal respond As Action(Of Form)) As String
        Dim title As String = Nothing
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       For Each open As Form In Application.OpenForms
                                           If open.Modal Then
                                               timer.Stop()
                                               title = open.Text
                                               respond(open)
                                               Exit For
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return title
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing Then Form.Close()
    End Sub
End Class
