'The lookup list that a screen's Find opens, for the field that it names
Module HelpFunctions
    Public Function HelpShow(ByVal mField As String, ByVal mFormName As String, ByVal mCond As String, ByVal mRetField As String) As String
        Dim dt As DataTable = Nothing
        Select Case mFormName & "." & mField
            Case "ADUserMang.userid"
                dt = ADWebAPIs.GetADUsers()
                dt.Columns.Remove("userpwd") 'the list shows no user's password
        End Select
        If dt Is Nothing Then Return ""
        Using frm As New HelpForm(dt, mRetField)
            frm.ShowDialog()
            Return frm.sCode
        End Using
    End Function
End Module

'A double-click or Enter on a row picks its value in the named column; Escape or closing picks nothing
Friend Class HelpForm
    Inherits Form
    Friend sCode As String = ""
    Private ReadOnly mRetField As String
    Private WithEvents grid As New DataGridView

    Public Sub New(ByVal dt As DataTable, ByVal mRetField As String)
        Me.mRetField = mRetField
        Text = "Find"
        StartPosition = FormStartPosition.CenterParent
        Size = New Size(640, 400)
        With grid
            .Dock = DockStyle.Fill
            .ReadOnly = True
            .AllowUserToAddRows = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .DataSource = dt
        End With
        Controls.Add(grid)
    End Sub

    Private Sub Pick()
        If grid.CurrentRow Is Nothing Then Exit Sub
        sCode = grid.CurrentRow.Cells(mRetField).Value.ToString
        Close()
    End Sub

    Private Sub grid_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grid.CellDoubleClick
        If e.RowIndex >= 0 Then Pick()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Enter : Pick()
            Case Keys.Escape : Close()
            Case Else : Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
        Return True
    End Function
End Class
