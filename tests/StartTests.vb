''' <summary>
''' Checks that startup picks the shared default frmMain. A nested subclass of MyApplication exposes
''' the protected OnCreateMainForm, and the test expects the same instance, its title and a loaded
''' picture.
''' </summary>
Public Class StartTests
    ''' <summary>Calls the start's own OnCreateMainForm, as Run does.</summary>
    Private Class Start
        Inherits TA_Mapper.My.MyApplication

        Public Function CreateMainForm() As Form
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    <Fact>
    Public Sub MainFormIsTheDefaultInstanceAndShowsItsPicture()
        Dim form As Form = New Start().CreateMainForm()
        Assert.Same(Main, form)
        form.Show()
        Assert.True(form.Visible)
        Assert.Equal("TA-Mapper [Time & Attack Mapper]", form.Text)
        Assert.NotNull(Main.PictureBox1.Image)
    End Sub
End Class
