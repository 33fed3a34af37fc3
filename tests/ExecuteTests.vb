Imports System.IO

''' <summary>
''' Runs on an STA thread, which Windows Forms expects for the form and the modal dialogs it opens.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class ExecuteTests
    ''' <summary>
    ''' Set by Prepare at the start of each test, then read by Shutdown, Execute and CleanUp, so
    ''' Prepare has to run first.
    ''' </summary>
    Private folder, system, database, backup, flag As String
    Private form As frmPrincipal

    ' Runs a program of Firebird's and returns what it printed.
    Private Shared Function Firebird(program As String, arguments As String, Optional input As String = "") As String
        Dim info As New ProcessStartInfo(program, arguments) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        Using running = Process.Start(info)
            running.StandardInput.Write(input)
            running.StandardInput.Close()
            Dim output = running.StandardOutput.ReadToEnd()
            running.WaitForExit()
            Return output
        End Using
    End Function

    ' A form filled in with a new database, shut down, in a temporary folder.
    Private Sub Prepare(name As String, backupName As String)
        folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        system = Path.Combine(folder, "sys")
        Directory.CreateDirectory(system)
        database = Path.Combine(folder, name)
        ' Expected copy name is backupName, then ".BKP.", then today's short date with each /
        ' turned into -, so "TEST" becomes TEST.BKP. followed by that date.
        backup = Path.Combine(folder, backupName & ".BKP." & Now.ToShortDateString.Replace("/", "-"))
        flag = Path.Combine(system, "ForceUpdateBanco.sys")
        ' isql-fb takes the create statement from stdin, and gfix then shuts the database down at
        ' once; the assert checks this through fbstat before the form is built.
        Firebird("isql-fb", "-q -user sysdba -pass masterkey", "create database '" & database & "';")
        Firebird("gfix", "-user sysdba -pass masterkey -shut full -force 0 " & database)
        Assert.That(Shutdown(), [Is].True)
        form = New frmPrincipal()
        form.Show()
        form.txtDiretorio.Text = system
        form.txtBanco.Text = database
        ' Takes the first PATH entry, split on ':', that holds gfix; First throws if no entry
        ' does.
        form.txtFirebird.Text = Environment.GetEnvironmentVariable("PATH").Split(":"c).First(Function(d) File.Exists(Path.Combine(d, "gfix")))
    End Sub

    Private Function Shutdown() As Boolean
        ' fbstat -h prints only the header, and the test looks for the word shutdown in it.
        Return Firebird("fbstat", "-h " & database).Contains("shutdown")
    End Function

    Private Function Execute(ParamArray answers As Action(Of Form)()) As List(Of String)
        ' Clicks Button1 while Answering answers each modal form in turn, returning the texts of
        ' the message boxes shown.
        Return Answering(AddressOf form.Button1.PerformClick, answers)
    End Function

    <TearDown>
    Public Sub CleanUp()
        ' The form is Nothing if Prepare stopped before creating it.
        form?.Dispose()
        Directory.Delete(folder, True)
    End Sub

    <Test>
    Public Sub ExecuteBacksUpBringsOnlineAndFlags()
        Prepare("TEST.GDB", "TEST")
        Dim bytes = File.ReadAllBytes(database)
        ' The bytes are read while the database is shut down, and the copy must match them, with
        ' no message box shown.
        Assert.That(Execute(), [Is].Empty)
        Assert.That(File.ReadAllBytes(backup), [Is].EqualTo(bytes))
        Assert.That(Shutdown(), [Is].False)
        Assert.That(File.Exists(flag), [Is].True)
    End Sub

    <Test>
    Public Sub NameWithoutGdbTakesTheSuffixAfterTheWholeName()
        ' Without .GDB the whole name "test.fdb" is kept before ".BKP.".
        Prepare("test.fdb", "test.fdb")
        Execute()
        Assert.That(File.Exists(backup), [Is].True)
    End Sub

    <Test>
    Public Sub TodaysCopyIsReplacedOnlyOnYes()
        Prepare("TEST.GDB", "TEST")
        File.WriteAllText(backup, "old")
        ' An existing copy from today brings one question; answering No keeps it, yet the database
        ' still comes online and is flagged.
        Assert.That(Execute(Click("No")).Single(), Does.Contain("Deseja excluir e substituir?"))
        Assert.That(File.ReadAllText(backup), [Is].EqualTo("old"))
        Assert.That(Shutdown(), [Is].False)
        Assert.That(File.Exists(flag), [Is].True)

        Execute(Click("Yes"))
        Assert.That(File.ReadAllBytes(backup), [Is].EqualTo(File.ReadAllBytes(database)))
    End Sub

    <Test>
    Public Sub FailureToBringOnlineIsShownAndNotFlagged()
        Prepare("TEST.GDB", "TEST")
        ' Text that is not a database makes bringing it online fail, giving one error message and
        ' no flag.
        File.WriteAllText(database, "not a database")
        Assert.That(Execute(Click("OK")).Single(), Does.StartWith("Erro ao colocar o banco OnLine: "))
        Assert.That(File.Exists(flag), [Is].False)
    End Sub

    <Test>
    Public Sub EachBadPathIsRefused()
        Prepare("TEST.GDB", "TEST")
        Dim fields = {form.txtDiretorio, form.txtBanco, form.txtFirebird}
        Dim messages = {"Diretório do sistema é inválido !", "Arquivo de banco de dados é inválido !",
                        "Diretório da pasta Bin do Firebird é inválido !"}
        ' Only one field is bad at a time, and it must give exactly its own message; the good
        ' value is put back afterwards.
        For i = 0 To 2
            Dim good = fields(i).Text
            fields(i).Text = Path.Combine(folder, "missing")
            Assert.That(Execute(Click("OK")), [Is].EqualTo({messages(i)}))
            fields(i).Text = good
        Next
        ' GetFiles ignores the sys directory, so only the database is left: no copy and no flag
        ' were made.
        Assert.That(Directory.GetFiles(folder), [Is].EqualTo({database}))
        Assert.That(File.Exists(flag), [Is].False)
    End Sub
End Class
