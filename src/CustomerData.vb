' Holds the database connection and data sets behind a customer form, using a Jet OLE DB
' connection string built from a file name and password, with one main data set and two secondary
' data sets, each paired with an adapter. The constructor runs designer setup before passing both
' grids to KeepGridColumns.
Imports System.Data
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CustomerData
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Field initializers run when the form is created, so strMDBFileName and strMDBPasswd must
    ''' already be set by then.
    ''' </summary>
    Dim strCnString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strMDBFileName & ";Jet OLEDB:Database Password=" & strMDBPasswd & ";"
    Dim Conn As New System.Data.OleDb.OleDbConnection(strCnString)
    Dim dtSet As New System.Data.DataSet("Customer")
    Dim dtAdp As System.Data.OleDb.OleDbDataAdapter

    Dim dtSetSub As New System.Data.DataSet("ComeRec")
    Dim dtAdpSub As System.Data.OleDb.OleDbDataAdapter
    Dim dtSetSub2 As New System.Data.DataSet("OrderRec")
    Dim dtAdpSub2 As System.Data.OleDb.OleDbDataAdapter
    ' ---入力チェック用のフラグ
    Dim flgEntryCheck As Boolean
    Dim TargetID As String

    Public Sub New()
        InitializeComponent()
        ' Called only after InitializeComponent has run.
        KeepGridColumns(DataGridView1)
        KeepGridColumns(DataGridView2)
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
