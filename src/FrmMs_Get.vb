Imports Npgsql

''' <summary>
''' The master lookup: lists the codes and names of a master (3 = store, 14 = staff) for the
''' company within the conditions' code range. Enter or a double-click takes the row, Esc none.
''' </summary>
Public Class FrmMs_Get
    Inherits Form

    Public mcnnMate As NpgsqlConnection
    Public mobjCmn As clsCommDB

    Public mintInMaster As Integer
    Public mintInKaisya As Integer
    Public mblnInCond1_Flag As Boolean
    Public mstrInCond1_Name As String
    Public mlngInCond1_From As Long
    Public mlngInCond1_To As Long
    Public mblnInCond2_Flag As Boolean
    Public mstrInCond2_Name As String
    Public mlngInCond2_From As Long
    Public mlngInCond2_To As Long

    Public mblnOutFlag As Boolean
    Public mlngOutCD As Long
    Public mstrOutCD As String

    Private mlblCond1 As New Label
    Private mlblCond2 As New Label
    Private WithEvents mlvwList As New ListView

    Public Sub New()
        Text = "検索"
        Width = 420
        StartPosition = FormStartPosition.CenterScreen
        FormBorderStyle = FormBorderStyle.FixedDialog
        KeyPreview = True
        Font = New Font("MS UI Gothic", 12.0!)
        mlblCond1.Dock = DockStyle.Top
        mlblCond2.Dock = DockStyle.Top
        With mlvwList
            .Dock = DockStyle.Fill
            .View = View.Details
            .FullRowSelect = True
            .MultiSelect = False
            .HideSelection = False
            .Columns.Add("コード", 100, HorizontalAlignment.Right)
            .Columns.Add("名称", 280)
        End With
        Controls.Add(mlvwList)
        Controls.Add(mlblCond2)
        Controls.Add(mlblCond1)
    End Sub

    ''' <summary>
    ''' The caller's active control holds the focus as the list opens, so that its LostFocus comes
    ''' when the list takes it (after a message box Mono leaves it without the focus), and has it
    ''' again before the caller goes on, so that its LostFocus follows when the caller moves the
    ''' focus on (Mono hands it back only later).
    ''' </summary>
    Public Shadows Function ShowDialog() As DialogResult
        Dim ctlFocus As Control = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible And f IsNot Me)?.ActiveControl
        ctlFocus?.Focus()
        ShowDialog = MyBase.ShowDialog()
        ctlFocus?.Focus()
    End Function

    ''' <summary>Each showing starts with no choice and a fresh list.</summary>
    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        If Visible Then
            mblnOutFlag = False
            mlblCond1.Visible = mblnInCond1_Flag
            mlblCond1.Text = mstrInCond1_Name & " " & mlngInCond1_From & " ～ " & mlngInCond1_To
            mlblCond2.Visible = mblnInCond2_Flag
            mlblCond2.Text = mstrInCond2_Name & " " & mlngInCond2_From & " ～ " & mlngInCond2_To
            subList_Load()
            mlvwList.Focus()
        End If
        MyBase.OnVisibleChanged(e)
    End Sub

    Private Sub subList_Load()
        Dim strSQL As String = "SELECT cd, " & If(mintInMaster = 14, "tanto_name FROM tantomf", "tenpo_name FROM tenpomf") &
            " WHERE kaisya = @kaisya AND cd BETWEEN @from1 AND @to1 AND cd BETWEEN @from2 AND @to2 ORDER BY cd"
        mlvwList.Items.Clear()
        Using cmd As New NpgsqlCommand(strSQL, mcnnMate)
            cmd.Parameters.AddWithValue("kaisya", mintInKaisya)
            cmd.Parameters.AddWithValue("from1", If(mblnInCond1_Flag, mlngInCond1_From, Long.MinValue))
            cmd.Parameters.AddWithValue("to1", If(mblnInCond1_Flag, mlngInCond1_To, Long.MaxValue))
            cmd.Parameters.AddWithValue("from2", If(mblnInCond2_Flag, mlngInCond2_From, Long.MinValue))
            cmd.Parameters.AddWithValue("to2", If(mblnInCond2_Flag, mlngInCond2_To, Long.MaxValue))
            Using rdr As NpgsqlDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    mlvwList.Items.Add(New ListViewItem(New String() {CStr(rdr.GetValue(0)), rdr.GetString(1)}))
                End While
            End Using
        End Using
        If mlvwList.Items.Count > 0 Then
            mlvwList.Items(0).Selected = True
            mlvwList.Items(0).Focused = True
        End If
    End Sub

    Private Sub subRow_Take()
        If mlvwList.SelectedItems.Count = 0 Then Exit Sub
        mlngOutCD = CLng(mlvwList.SelectedItems(0).SubItems(0).Text)
        mstrOutCD = mlvwList.SelectedItems(0).SubItems(1).Text
        mblnOutFlag = True
        Close()
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            subRow_Take()
        ElseIf e.KeyCode = Keys.Escape Then
            Close()
        End If
        MyBase.OnKeyDown(e)
    End Sub

    Private Sub mlvwList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles mlvwList.DoubleClick
        subRow_Take()
    End Sub

End Class
