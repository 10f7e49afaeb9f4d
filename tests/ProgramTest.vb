Imports System.IO
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts the program afresh: a registry without the program's keys, its own copy of the
''' empty database named in the registry's database setting, and no window left from a test before.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly Database As String = Path.Combine(Path.GetTempPath(), "zallalor-" & Guid.NewGuid().ToString("N") & ".mdb")

    Protected Sub New()
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ZALLALOR.mdb"), Database)
        ' The program's globals start empty, as in a new process.
        For Each fld In GetType(MainModule).GetFields(Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public)
            If Not fld.IsLiteral Then fld.SetValue(Nothing, Nothing)
        Next
        Ui.Run(Sub()
                   Registry.CurrentUser.DeleteSubKeyTree("Software\Pelvolor", False)
                   Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Pelvolor", False)
                   ClassRegistry.setMdbFileValue(Database, "")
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
        Return Start(Ui.Use(Of DialogLicensing)(Sub(f) Ui.Click(f.Accept_Button)), Ui.Use(Of DialogTrial)(Sub(f) Ui.Click(f.OK_Button)))
    End Function

    ''' <summary>Runs SQL on the test's database as data put in or read by hand; dates come as stored text.</summary>
    Protected Function Sql(ByVal text As String) As List(Of Object())
        Dim rows As New List(Of Object())
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Database)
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
        File.Delete(Database)
    End Sub
End Class
