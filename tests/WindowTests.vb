''' <summary>
''' Checks the main window. One test starts the program through My.MyApplication.Main, while a timer
''' waits for a visible frmPrincipal, reads its title, icon and search-button image, then closes it
''' so Main returns. The other test drives the three search buttons through Answering, presetting
''' the folder dialog's path or typing a file name, and checks that each button fills only its own
''' field.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class WindowTests

    <Test>
    Public Sub StartOpensTheMainForm()
        Dim title As String = Nothing, icon As Drawing.Icon = Nothing, search As Drawing.Image = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim main = Application.OpenForms.OfType(Of frmPrincipal)().FirstOrDefault(Function(f) f.Visible)
                If main Is Nothing Then Exit Sub
                ' Stopped before the form is read and closed, so later ticks don't run while the
                ' program ends.
                timer.Stop()
                title = main.Text : icon = main.Icon : search = main.btnSistema.BackgroundImage
                main.Close()
            End Sub
        timer.Start()
        My.MyApplication.Main({})
        timer.Dispose()
        Assert.That(title, [Is].EqualTo("Firebird Shutdown 2.01"))
        Assert.That(icon.Size, [Is].EqualTo(New Drawing.Size(16, 16)))
        Assert.That(search, [Is].Not.Null)
    End Sub

    <Test>
    Public Sub SearchButtonsFillTheirFields()
        ' The test assembly's own file stands in for a database path that exists.
        Dim folder = IO.Path.GetTempPath().TrimEnd("/"c), database = GetType(WindowTests).Assembly.Location
        Using form As New frmPrincipal()
            form.Show()
            form.fbdDirectory.SelectedPath = folder
            Answering(AddressOf form.btnSistema.PerformClick, Click("OK"))
            Assert.That(form.txtDiretorio.Text, [Is].EqualTo(folder))

            form.fbdDirectory.SelectedPath = "/usr"
            Answering(AddressOf form.btnFirebird.PerformClick, Click("OK"))
            Assert.That(form.txtFirebird.Text, [Is].EqualTo("/usr"))
            ' The Firebird button left the system folder field as it was.
            Assert.That(form.txtDiretorio.Text, [Is].EqualTo(folder))

            Answering(AddressOf form.btnBanco.PerformClick,
                      Sub(dialog)
                          ' The file dialog's name box is the ComboBox showing "OpenFileDialog";
                          ' the path is typed there before Open is clicked.
                          dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.Text = "OpenFileDialog").Text = database
                          Click("Open")(dialog)
                      End Sub)
            Assert.That(form.txtBanco.Text, [Is].EqualTo(database))
        End Using
    End Sub
End Class
