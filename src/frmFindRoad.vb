' A dialog that loads roads from an OleDb database into a list box and lets the user narrow them
' by a typed prefix, order them by number or by name, and switch between all roads and only
' unrated ones. Load fills a DataTable, computes two padded display keys for each row and binds
' the shared `roads` view to lstRoads. The search, sort and filter handlers then act on that same
' view. The radAll handler swaps in a freshly queried view and carries the current filter over.
' The caller reads the chosen road back through the read-only properties after the dialog closes.
Imports System.Data.OleDb

Public Class frmFindRoad
    ''' <summary>
    ''' This view is bound to lstRoads, and every handler sets RowFilter or Sort on it.
    ''' radAll_CheckedChanged discards it and builds a new one.
    ''' </summary>
    Private roads As DataView
    ''' <summary>
    ''' These column names serve as Sort, DisplayMember, ValueMember and filter targets, so they
    ''' must match the aliases in both queries.
    ''' </summary>
    Private Const ROADS_BY_NUM As String = "roadByNum"
    Private Const ROADS_BY_NAME As String = "roadByName"
    ''' <summary>
    ''' The query's own concatenation only reserves the two key columns, because Load and
    ''' radAll_CheckedChanged overwrite them with zero-padded values. Road 42 "Main St" becomes
    ''' "00042 - Main St" and "Main St - 00042", so a string sort follows numeric order for numbers
    ''' up to five digits.
    ''' </summary>
    Private Const ALL_ROADS As String = "select roadnumber & ' - ' & roadname as roadByNum, roadname & ' - ' & roadnumber as roadByName, RoadNumber,roadname," & _
                                            "bmp, emp from roads"
    ''' <summary>
    ''' This keeps the same column layout as ALL_ROADS so the rest of the form works on either
    ''' result, limited to rows whose IsRated is 0.
    ''' </summary>
    Private Const NOT_RATED As String = "select roadnumber & ' - ' & roadname as roadByNum, roadname & ' - ' & roadnumber as roadByName, RoadNumber,roadname," & _
                                                "bmp, emp from roads where IsRated=0"

#Region " Public Properties "

    ''' <summary>
    ''' Returns -1 when nothing is selected or the column is DBNull, so callers must treat -1 as no
    ''' road.
    ''' </summary>
    Public ReadOnly Property RoadNumber() As Integer
        Get
            Dim numberValue As Integer = -1
            If (lstRoads.SelectedItem IsNot Nothing) AndAlso (CType(lstRoads.SelectedItem, DataRowView))("RoadNumber") IsNot DBNull.Value Then
                numberValue = CType(CType(lstRoads.SelectedItem, DataRowView)("RoadNumber"), Integer)
            Else
                numberValue = -1
            End If
            Return numberValue
        End Get
    End Property

    Public ReadOnly Property RoadName() As String
        Get
            Dim nameValue As String = ""
            If (lstRoads.SelectedItem IsNot Nothing) AndAlso (CType(lstRoads.SelectedItem, DataRowView))("RoadName") IsNot DBNull.Value Then
                nameValue = CType(lstRoads.SelectedItem, DataRowView)("RoadName").ToString()
            Else
                nameValue = ""
            End If
            Return nameValue
        End Get
    End Property

    ''' <summary>
    ''' Assigning Nothing to a Decimal gives 0, so a missing or null BMP cannot be told apart from a
    ''' real 0.
    ''' </summary>
    Public ReadOnly Property BMP() As Decimal
        Get
            Dim bmpValue As Decimal
            If (lstRoads.SelectedItem IsNot Nothing) AndAlso (CType(lstRoads.SelectedItem, DataRowView))("BMP") IsNot DBNull.Value Then
                bmpValue = CDec(CType(lstRoads.SelectedItem, DataRowView)("BMP"))
            Else
                bmpValue = Nothing
            End If
            Return bmpValue
        End Get
    End Property

    ''' <summary>
    ''' As with BMP, a missing or null EMP comes back as 0.
    ''' </summary>
    Public ReadOnly Property EMP() As Decimal
        Get
            Dim empValue As Decimal
            If (lstRoads.SelectedItem IsNot Nothing) AndAlso (CType(lstRoads.SelectedItem, DataRowView))("EMP") IsNot DBNull.Value Then
                empValue = CDec(CType(lstRoads.SelectedItem, DataRowView)("EMP"))
            Else
                empValue = Nothing
            End If
            Return empValue
        End Get
    End Property

#End Region

#Region " Form "

    ''' <summary>
    ''' Only an OK result with no selection prompts. Confirming downgrades the result to Cancel so
    ''' the caller does not take the -1 and empty sentinels as a choice, while declining sets
    ''' e.Cancel and keeps the dialog open.
    ''' </summary>
    Private Sub frmFindRoad_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If (Me.DialogResult = Windows.Forms.DialogResult.OK) AndAlso (lstRoads.SelectedIndex <= -1) Then
            Dim r As DialogResult = MessageBox.Show("Are you sure you want to continue without selecting a road?", "Info", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If r = Windows.Forms.DialogResult.OK Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmFindRoad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim roadsAdapter As OleDbDataAdapter = New OleDbDataAdapter(ALL_ROADS, (New clsApplicationProperties()).Connect())
        Dim dt As DataTable = New DataTable()
        roadsAdapter.Fill(dt)
        roads = New DataView(dt)
        ' The padded keys are recomputed here because the SQL strings are not padded.
        For Each roadRow As DataRowView In roads
            roadRow(ROADS_BY_NUM) = roadRow("RoadNumber").ToString.Trim.PadLeft(5, "0"c) & " - " & roadRow("RoadName").ToString.Trim
            roadRow(ROADS_BY_NAME) = roadRow("RoadName").ToString.Trim & " - " & roadRow("RoadNumber").ToString.Trim.PadLeft(5, "0"c)
        Next
        roads.Sort = ROADS_BY_NUM
        With Me.lstRoads
            .DataSource = roads
            .DisplayMember = ROADS_BY_NUM
            .ValueMember = ROADS_BY_NUM
        End With
        ' These handlers are attached here instead of through Handles. radAll_CheckedChanged reads
        ' roads.RowFilter and would fail before the view exists.
        AddHandler lstRoads.SelectedIndexChanged, AddressOf Me.lstRoads_SelectedIndexChanged
        AddHandler radAll.CheckedChanged, AddressOf Me.radAll_CheckedChanged
    End Sub

#End Region

#Region " Search Control "

    ''' <summary>
    ''' Gray text marks the "Search" placeholder. TextChanged is detached while the placeholder is
    ''' cleared so that this programmatic edit does not run the filter.
    ''' </summary>
    Private Sub txtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.GotFocus
        RemoveHandler txtSearch.TextChanged, AddressOf Me.txtSearch_TextChanged
        If txtSearch.ForeColor = Color.Gray Then
            txtSearch.Text = ""
            txtSearch.ForeColor = Color.Black
        End If
        AddHandler txtSearch.TextChanged, AddressOf Me.txtSearch_TextChanged
    End Sub

    ''' <summary>
    ''' An empty box gets the gray placeholder back, again with TextChanged detached.
    ''' </summary>
    Private Sub txtSearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.LostFocus
        RemoveHandler txtSearch.TextChanged, AddressOf Me.txtSearch_TextChanged
        If txtSearch.Text.Length = 0 Then
            txtSearch.Text = "Search"
            txtSearch.ForeColor = Color.Gray
        End If
        AddHandler txtSearch.TextChanged, AddressOf Me.txtSearch_TextChanged
    End Sub

    ''' <summary>
    ''' Placeholder or empty text clears the filter; anything else becomes a prefix LIKE on the key
    ''' for the current sort. In number mode, typing "42" matches through the unpadded RoadNumber,
    ''' and "0004" matches through the padded key "00042 - …".
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        If txtSearch.ForeColor = Color.Gray OrElse txtSearch.Text.Length = 0 Then
            'do not filter
            If (roads IsNot Nothing) Then
                roads.RowFilter = ""
            End If
        Else
            'filter
            If radName.Checked Then
                roads.RowFilter = "roadByName like '" & EscapeFilterText(txtSearch.Text) & "%'"
            Else
                ' The number is matched padded, as shown, or as typed without its leading zeros.
                roads.RowFilter = "roadByNum like '" & EscapeFilterText(txtSearch.Text) & "%' or Convert(RoadNumber, 'System.String') like '" & EscapeFilterText(txtSearch.Text) & "%'"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Makes user text literal inside a DataColumn LIKE expression. Wildcards and brackets are
    ''' wrapped in brackets, and a single quote is doubled so it cannot end the string. For example,
    ''' "O'Brien 5%" becomes "O''Brien 5[%]".
    ''' </summary>
    Private Shared Function EscapeFilterText(ByVal text As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In text
            If c = "["c OrElse c = "]"c OrElse c = "*"c OrElse c = "%"c Then
                sb.Append("[").Append(c).Append("]")
            ElseIf c = "'"c Then
                sb.Append("''")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function

#End Region

#Region " Road Sort "

    ''' <summary>
    ''' Switches the sort and shown key together; the current RowFilter is left as it is.
    ''' </summary>
    Private Sub radName_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radName.CheckedChanged
        If radName.Checked Then
            roads.Sort = ROADS_BY_NAME
            With lstRoads
                .DisplayMember = ROADS_BY_NAME
                .ValueMember = ROADS_BY_NAME
            End With
        Else
            roads.Sort = ROADS_BY_NUM
            With lstRoads
                .DisplayMember = ROADS_BY_NUM
                .ValueMember = ROADS_BY_NUM
            End With
        End If
    End Sub

#End Region

#Region " Road Filters "

    ''' <summary>
    ''' OK is enabled only while a row is selected; filtering to zero rows gives index -1 and
    ''' disables it.
    ''' </summary>
    Private Sub lstRoads_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If (lstRoads.SelectedIndex = -1) Then
            btnOk.Enabled = False
        Else
            btnOk.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Requeries on every toggle. The filter is read before the old view is dropped, and the
    ''' DataSource is cleared first so the list never stays bound to the discarded view.
    ''' </summary>
    Private Sub radAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim filt As String = roads.RowFilter
        Dim dt As New DataTable
        lstRoads.DataSource = Nothing
        roads = Nothing
        If (Me.radAll.Checked) Then
            'show all roads
            Dim roadsAdapter As OleDbDataAdapter = New OleDbDataAdapter(ALL_ROADS, (New clsApplicationProperties()).Connect())
            roadsAdapter.Fill(dt)
            roads = New DataView(dt)
            For Each roadRow As DataRowView In roads
                roadRow(ROADS_BY_NUM) = roadRow("RoadNumber").ToString.Trim.PadLeft(5, "0"c) & " - " & roadRow("RoadName").ToString.Trim
                roadRow(ROADS_BY_NAME) = roadRow("RoadName").ToString.Trim & " - " & roadRow("RoadNumber").ToString.Trim.PadLeft(5, "0"c)
            Next
        Else
            'show only roads not rated
            Dim roadsAdapter As OleDbDataAdapter = New OleDbDataAdapter(NOT_RATED, (New clsApplicationProperties()).Connect())
            roadsAdapter.Fill(dt)
            roads = New DataView(dt)
            For Each roadRow As DataRowView In roads
                roadRow(ROADS_BY_NUM) = roadRow("RoadNumber").ToString.Trim.PadLeft(5, "0"c) & " - " & roadRow("RoadName").ToString.Trim
                roadRow(ROADS_BY_NAME) = roadRow("RoadName").ToString.Trim & " - " & roadRow("RoadNumber").ToString.Trim.PadLeft(5, "0"c)
            Next
        End If
        ' The old search is applied to the new view before binding, and the sort and display key
        ' are then restored to match radName.
        roads.RowFilter = filt
        lstRoads.DataSource = roads
        If radName.Checked Then
            roads.Sort = ROADS_BY_NAME
            With lstRoads
                .DisplayMember = ROADS_BY_NAME
                .ValueMember = ROADS_BY_NAME
            End With
        Else
            roads.Sort = ROADS_BY_NUM
            With lstRoads
                .DisplayMember = ROADS_BY_NUM
                .ValueMember = ROADS_BY_NUM
            End With
        End If
        lstRoads.Refresh()
    End Sub

#End Region

#Region "Double Click"
    ''' <summary>
    ''' Double-click accepts directly. The Closing handler still runs, so with no selection the
    ''' confirmation still appears.
    ''' </summary>
    Private Sub lstRoads_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRoads.DoubleClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
#End Region

End Class
