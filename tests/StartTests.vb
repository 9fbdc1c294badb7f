Imports System.IO

<Collection("Program")>
Public Class StartTests
    ''' <summary>The program's own start, with the main form that MyApplication creates.</summary>
    Private Class Program
        Inherits Besturing_linefollower.My.MyApplication

        ''' <summary>
        ''' Calls the protected OnCreateMainForm, which sets MainForm, and returns that form so the
        ''' test can show it.
        ''' </summary>
        Public Function CreateMainForm() As Form
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    <Fact>
    Public Sub StartOpensMainWindowAfterSettingsLoadError()
        Ui.Answer()
        Dim main As Form = Ui.Run(Function()
                                      Forms().Linefollower = Nothing
                                      ' Deleting the settings file makes loading the settings fail
                                      ' during startup. Backslashes are swapped for slashes in the
                                      ' path first.
                                      File.Delete(Forms().Linefollower.SaveDirectionSettings.Replace("\", "/"))
                                      Dim created As Form = New Program().CreateMainForm()
                                      created.Show()
                                      Return created
                                  End Function)
        ' The window the program creates must be the same object as the default Linefollower
        ' instance.
        Assert.Same(Ui.Run(Function() Forms().Linefollower), main)
        Assert.True(Ui.Run(Function() main.Visible))
        ' Exactly one message, the settings load error, is expected.
        Assert.Equal({"An Error occurred while loading the settings." & vbCrLf & "Try again later."}, Ui.Messages())
    End Sub
End Class
