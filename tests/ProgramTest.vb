Imports System.IO
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts the program afresh: a registry without the program's keys, its own copy of the
''' empty database named in the registry's database setting, and no window left from a test before.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly Database As String = TempFile(".mdb")

    Protected Sub New()
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ZALLALOR.mdb"), Database)
        NewProcess()
        Ui.Run(Sub()
                   Registry.CurrentUser.DeleteSubKeyTree("Software\Pelvolor", False)
                   Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Pelvolor", False)
                   ClassRegistry.setMdbFileValue(Database, "")
               End Sub)
    End Sub

    Protected Shared Function TempFile(ByVal extension As String) As String
        Return Path.Combine(Path.GetTempPath(), "zallalor-" & Guid.NewGuid().ToString("N") & extension)
    End Function

    ''' <summary>The program's globals and windows start empty, as in a new process.</summary>
    Private Sub NewProcess()
        For Each fld In GetType(MainModule).GetFields(Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public)
            If Not fld.IsLiteral AndAlso Not fld.IsInitOnly Then fld.SetValue(Nothing, Nothing)
        Next
        Ui.Run(Sub()
                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                       f.Dispose()
                   Next
                   Forms.TopMenu = Nothing
                   Forms.CustomerData = Nothing
                   Forms.RegUser = Nothing
                   Forms.RegLicense = Nothing
                   Forms.DialogMdbSet = Nothing
               End Sub)
    End Sub

    Friend ReadOnly Property Forms As Global.ZALLALOR.My.MyProject.MyForms
        Get
            Return Global.ZALLALOR.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Starts the main window as My.MyApplication does, answering the start's windows.</summary>
    Protected Function Start(ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        Return Ui.Answer(Sub() Forms.TopMenu.Show(), answers)
    End Function

    ''' <summary>The first start's answers: the agreement accepted and the trial notice closed.</summary>
    Protected Function FirstStart() As List(Of String)
        Return Start(Ui.Use(Of DialogLicensing)(Sub(f) Ui.Click(f.Accept_Button)), TrialNotice)
    End Function

    Protected ReadOnly TrialNotice As Action(Of Form) = Ui.Use(Of DialogTrial)(Sub(f) Ui.Click(f.OK_Button))

    ''' <summary>Closes the main window and starts the program again.</summary>
    Protected Function Restart(ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        Ui.Run(Sub() Forms.TopMenu.Close())
        NewProcess()
        Return Start(answers)
    End Function

    ''' <summary>The IDs that the main list shows.</summary>
    Protected Function ListedIDs() As List(Of Integer)
        Dim ids As New List(Of Integer)
        Ui.Run(Sub()
                   For Each row As DataGridViewRow In Forms.TopMenu.DataGridView.Rows
                       ids.Add(CInt(row.Cells(0).Value))
                   Next
               End Sub)
        Return ids
    End Function

    ''' <summary>An answer for a file dialog: the file name typed and Save or Open pressed.</summary>
    Protected Shared Function ChooseFile(ByVal fileName As String) As Action(Of Form)
        Return Sub(f)
                   Ui.AllControls(f).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso DirectCast(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                   Ui.Click(Ui.AllControls(f).OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open"))
               End Sub
    End Function

    ''' <summary>
    ''' A stand-in for the desktop's opener (xdg-open) first on PATH, which writes what it was given
    ''' into the returned file.
    ''' </summary>
    Protected Shared Function Opener() As String
        Dim bin As String = Path.Combine(Path.GetTempPath(), "zallalor-bin")
        Directory.CreateDirectory(bin)
        Dim opened As String = Path.Combine(bin, "opened")
        Script(Path.Combine(bin, "xdg-open"), "echo ""$@"" >> " & opened)
        File.Delete(opened)
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(bin) Then Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return opened
    End Function

    Protected Shared Sub Script(ByVal fileName As String, ByVal command As String)
        File.WriteAllText(fileName, "#!/bin/sh" & vbLf & command & vbLf)
        Process.Start("chmod", "+x " & fileName).WaitForExit()
    End Sub

    ''' <summary>What a started program wrote, once it has had the time to write it.</summary>
    Protected Shared Function Written(ByVal fileName As String, ByVal lines As Integer) As String()
        For i As Integer = 1 To 50
            If File.Exists(fileName) AndAlso File.ReadAllLines(fileName).Length >= lines Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return If(File.Exists(fileName), File.ReadAllLines(fileName), New String() {})
    End Function

    ''' <summary>Runs SQL on the test's database as data put in or read by hand; dates come as stored text.</summary>
    Protected Function Sql(ByVal text As String, Optional ByVal db As String = Nothing) As List(Of Object())
        Dim rows As New List(Of Object())
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & If(db, Database))
            conn.Open()
            Using rdr = New Mono.Data.Sqlite.SqliteCommand(text, conn).ExecuteReader()
                While rdr.Read()
                    rows.Add(Enumerable.Range(0, rdr.FieldCount).Select(Function(i) If(rdr.IsDBNull(i), Nothing, If(rdr.GetDataTypeName(i) = "DATETIME", rdr.GetString(i), rdr.GetValue(i)))).ToArray())
                End While
            End Using
        End Using
        Return rows
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        NewProcess()
        File.Delete(Database)
    End Sub
End Class
