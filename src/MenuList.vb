Imports System.Data.OleDb

Public Class MenuList

    ' データベース文字列
    Private strCnString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
     strMDBFileName & ";Jet OLEDB:Database Password=" & strMDBPasswd & ";"
    Private Conn As New OleDbConnection(strCnString)
    Private dtSet As New DataSet("Menu")

    ''' <summary>isNewRow tells whether the caller's order row is its new-row placeholder; the
    ''' choice is the same either way.</summary>
    Public Sub New(ByVal isNewRow As Boolean)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The IDs of the chosen rows, comma-separated in grid order: index 0 for the food menu, 1 for
    ''' the drink menu. "" when nothing is chosen.
    ''' </summary>
    Public Function GetValue(ByVal intIndex As Integer) As String
        Dim dgvMenu As DataGridView = If(intIndex = 0, dgvFoodMenu, dgvDrinkMenu)
        Dim strIDs As New List(Of String)
        For Each row As DataGridViewRow In dgvMenu.Rows
            If row.Selected Then strIDs.Add(row.Cells("ID").Value.ToString())
        Next
        Return String.Join(",", strIDs)
    End Function

    Private Sub MenuList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtAdp As OleDbDataAdapter
        dtSet.Clear()
        dtAdp = New OleDbDataAdapter("SELECT ID,FoodName,FoodPrice FROM MTFoodMenu ORDER BY ID", Conn)
        dtAdp.Fill(dtSet, "Food")
        dtAdp = New OleDbDataAdapter("SELECT ID,DrinkName,DrinkPrice FROM MTDrinkMenu ORDER BY ID", Conn)
        dtAdp.Fill(dtSet, "Drink")
        SetMenuGrid(dgvFoodMenu, dtSet.Tables("Food"))
        SetMenuGrid(dgvDrinkMenu, dtSet.Tables("Drink"))
    End Sub

    Private Sub SetMenuGrid(ByVal dgvMenu As DataGridView, ByVal dtMenu As DataTable)
        dgvMenu.DataSource = dtMenu
        dgvMenu.Columns(0).Visible = False
        dgvMenu.Columns(1).HeaderText = "品名"
        dgvMenu.Columns(1).Width = 160
        dgvMenu.Columns(2).HeaderText = "単価"
        dgvMenu.Columns(2).Width = 60
        dgvMenu.Columns(2).DefaultCellStyle.Format = "#,##0"
        dgvMenu.ClearSelection()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
