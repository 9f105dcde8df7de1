' Lets the current user map each of three foot-pedal buttons (left, center, right) to a pedal
' action, an F-key and a modifier-key combination, and stores those choices per user. The lookup
' lists and the user's saved assignments are built lazily into one DataSet, each the first time
' its property is read. On load the control reconciles database and INI data, then fills nine
' combo boxes from copies of the lookup tables and preselects the saved values. Saving checks that
' every combo has a selection and that the three F-keys differ. It then writes one row per
' assignment type to the cached table and turns its pending changes into SQL statements passed in
' one call.
Imports qualafen.data
Imports qualafen.data.components
Imports System.Windows.Forms

Public Class ucFootPedal
    Inherits ucUserControl

    ''' <summary>
    ''' _ds caches every table this control builds, keyed by the TNAME_ names; it is created in the
    ''' constructor and every table property reads it.
    ''' </summary>
    Private _ds As DataSet, _bs As BindingSource
    ''' <summary>
    ''' These are the names under which tables are stored in _ds. The assignment rows come from
    ''' tblPedalAssignments but are kept under TNAME_ASSIGNMENTS; the other three are lookup lists
    ''' built in code.
    ''' </summary>
    Public TNAME_ASSIGNMENTS As String = "tblZalravioPedalAssignments", TNAME_PEDALACTION As String = "pedalAction", TNAME_FKEYS As String = "fKeys", TNAME_MODKEYS As String = "modKeys"
    Public Overrides ReadOnly Property FormCaption() As String
        Get
            Return "PEDAL ASSIGNMENTS"
        End Get
    End Property

    Private ReadOnly Property UserName() As String
        Get
            Return MyGlobals.Username
        End Get
    End Property

#Region "Properties"
    ''' <summary>
    ''' Queries the user's assignments on the first read only; later reads return the cached table
    ''' with any unsaved edits, so Save and LoadAssignmentComboBoxes work on the same rows.
    ''' </summary>
    Private ReadOnly Property PedalAssignmentTable() As DataTable
        Get
            If Not _ds.Tables.Contains(TNAME_ASSIGNMENTS) Then FillPedalAssignmentTable()
            Return _ds.Tables(TNAME_ASSIGNMENTS)
        End Get
    End Property

    Private ReadOnly Property PedalAssignmentBinding() As BindingSource
        Get
            ' The table is attached on the first read only; later reads return _bs unchanged.
            If _bs.DataSource Is Nothing Then _bs.DataSource = PedalAssignmentTable
            Return _bs
        End Get
    End Property

    ''' <summary>
    ''' Same lazy pattern as the assignment table: the list is built once and reused, so every copy
    ''' handed to a combo comes from one build.
    ''' </summary>
    Private ReadOnly Property PedalActionTable() As DataTable
        Get
            If Not _ds.Tables.Contains(TNAME_PEDALACTION) Then FillPedalActionTable()
            Return _ds.Tables(TNAME_PEDALACTION)
        End Get
    End Property

    Private ReadOnly Property FKeysTable() As DataTable
        Get
            If Not _ds.Tables.Contains(TNAME_FKEYS) Then FillFKeysTable()
            Return _ds.Tables(TNAME_FKEYS)
        End Get
    End Property

    Public ReadOnly Property ModKeysTable() As DataTable
        Get
            If Not _ds.Tables.Contains(TNAME_MODKEYS) Then FillModKeysTable()
            Return _ds.Tables(TNAME_MODKEYS)
        End Get
    End Property

#End Region

#Region "Tables"
    Private Sub FillPedalAssignmentTable()
        ' Apostrophes in the user name are doubled so the name stays inside the quoted SQL
        ' literal, e.g. ab'c becomes ab''c.
        Dim QueryStr As String = "SELECT * FROM tblPedalAssignments WHERE strUserName ='" & Replace(UserName, "'", "''") & "'"

        Dim dt As DataTable = clsDataAccess.GetDT(clsDataAccess.enumDatabaseRef.qualafen, QueryStr, -1)
        ' Renamed so the Contains check in PedalAssignmentTable finds it on later reads; without
        ' this the check would fail and the query would run again.
        dt.TableName = TNAME_ASSIGNMENTS

        _ds.Tables.Add(dt)
    End Sub

    Private Sub FillPedalActionTable()
        ' Builds rows from the pedal-action enum through a shared helper; the loop then strips
        ' underscores from each description, so a name A_B reads AB in the combo.
        Dim dt As DataTable = clsSharedMethod.EnumToDatatable(Of clsZalravio.ePedalAssignment)(False, False)
        For Each row As DataRow In dt.Rows
            row("strDescription") = clsSharedMethod.CStrNull(row("strDescription"), "").Replace("_", "")
        Next
        dt.TableName = TNAME_PEDALACTION
        _ds.Tables.Add(dt)
    End Sub

    Private Sub FillFKeysTable()
        Dim dt As DataTable = clsSharedMethod.EnumToDatatable(Of clsZalravio.eFKey)(False, False)
        dt.TableName = TNAME_FKEYS
        _ds.Tables.Add(dt)
    End Sub

    ''' <summary>
    ''' Built by hand rather than through the enum helper because each description needs the
    ''' angle-bracket key format.
    ''' </summary>
    Private Sub FillModKeysTable()
        Using dt As New DataTable
            Dim modKeyList As New List(Of KeyValuePair(Of Integer, String))
            Dim keyValue As Integer
            Dim keyDescription As String

            dt.Columns.Add("lngValue", Type.GetType("System.Int32"))
            dt.Columns.Add("strDescription", Type.GetType("System.String"))

            For Each Key As String In System.Enum.GetNames(GetType(clsZalravio.eModifierKey))
                keyValue = System.Enum.Parse(GetType(clsZalravio.eModifierKey), Key)

                ' Underscores separate keys in a combined name: A_B becomes <A>+<B> and A_B_C
                ' becomes <A>+<B>+<C>, while a single name A becomes <A>.
                If Key.Contains("_") Then
                    keyDescription = "<" & Key.Replace("_", ">+<") & ">"
                Else
                    keyDescription = "<" & Key & ">"
                End If

                modKeyList.Add(New KeyValuePair(Of Integer, String)(keyValue, keyDescription))
            Next

            ' Pairs are added in the order GetNames returned them; the Int32 column converts the
            ' string key back to a number on Add.
            For Each kv As KeyValuePair(Of Integer, String) In modKeyList
                dt.Rows.Add(kv.Key.ToString, kv.Value)
            Next
            ' Named before adding so the ModKeysTable property finds it on later reads.
            dt.TableName = TNAME_MODKEYS
            _ds.Tables.Add(dt)
        End Using
    End Sub

#End Region

#Region "Methods"
    ''' <summary>
    ''' Reads the user's saved row of each assignment type, binds every combo to a fresh copy of its
    ''' lookup table and selects the saved value from that combo's button column. Only the first
    ''' matching row of each type is used; when none exists the combo is left with no selection,
    ''' which ValidateSelections later rejects. A null saved value becomes 0 before the cast.
    ''' </summary>
    Private Sub LoadAssignmentComboBoxes()
        Try
            Dim pedalRows As DataRow() = PedalAssignmentTable.Select("lngAssignmentType=" & clsZalravio.eAssignmentTypes.PedalAction)
            Dim fKeyRows As DataRow() = PedalAssignmentTable.Select("lngAssignmentType=" & clsZalravio.eAssignmentTypes.FKey)
            Dim modKeyRows As DataRow() = PedalAssignmentTable.Select("lngAssignmentType=" & clsZalravio.eAssignmentTypes.ModifierKey)

            With cboLeftPedal
                ' Copy gives each combo its own table, so the nine lists never share one data
                ' source.
                .SetDataBinding(PedalActionTable.Copy, "strDescription", "lngValue")
                If pedalRows.Length > 0 Then
                    .SelectedValue = CType(clsSharedMethod.CIntNull(pedalRows(0)("lngLeftButtonKey"), 0), clsZalravio.ePedalAssignment)
                Else
                    .SelectedIndex = -1
                End If
            End With
            With cboLeftFKey
                .SetDataBinding(FKeysTable.Copy, "strDescription", "lngValue")
                If fKeyRows.Length > 0 Then
                    .SelectedValue = CType(clsSharedMethod.CIntNull(fKeyRows(0)("lngLeftButtonKey"), 0), clsZalravio.eFKey)
                Else
                    .SelectedIndex = -1
                End If
            End With
            With cboLeftModKey
                .SetDataBinding(ModKeysTable.Copy, "strDescription", "lngValue")
                If modKeyRows.Length > 0 Then
                    .SelectedValue = CType(clsSharedMethod.CIntNull(modKeyRows(0)("lngLeftButtonKey"), 0), clsZalravio.eModifierKey)
                Else
                    .SelectedIndex = -1
                End If
            End With
            With cboCenterPedal
                .SetDataBinding(PedalActionTable.Copy, "strDescription", "lngValue")
                If pedalRows.Length > 0 Then
                    .SelectedValue = CType(clsSharedMethod.CIntNull(pedalRows(0)("lngCenterButtonKey"), 0), clsZalravio.ePedalAssignment)
                Else
                    .SelectedIndex = -1
                End If
            End With
            With cboCenterFKey
                .SetDataBinding(FKeysTable.Copy, "strDescription", "lngValue")
                If fKeyRows.Length > 0 Then
                    .SelectedValue = CType(clsSharedMethod.CIntNull(fKeyRows(0)("lngCenterButtonKey"), 0), clsZalravio.eFKey)
                Else
                    .SelectedIndex = -1
                End If
            End With
            With cboCenterModKey
                .SetDataBinding(ModKeysTable.Copy, "strDescription", "lngValue")
                If modKeyRows.Length > 0 Then
                    .SelectedValue = CType(clsSharedMethod.CIntNull(modKeyRows(0)("lngCenterButtonKey"), 0), clsZalravio.eModifierKey)
                Else
                    .SelectedIndex = -1
                End If
            End With
            With cboRightPedal
                .SetDataBinding(PedalActionTable.Copy, "strDescription", "lngValue")
                If pedalRows.Length > 0 Then
                    .SelectedValue = CType(clsSharedMethod.CIntNull(pedalRows(0)("lngRightButtonKey"), 0), clsZalravio.ePedalAssignment)
                Else
                    .SelectedIndex = -1
                End If
            End With
            With cboRightFKey
                .SetDataBinding(FKeysTable.Copy, "strDescription", "lngValue")
                If fKeyRows.Length > 0 Then
                    .SelectedValue = CType(clsSharedMethod.CIntNull(fKeyRows(0)("lngRightButtonKey"), 0), clsZalravio.eFKey)
                Else
                    .SelectedIndex = -1
                End If
            End With
            With cboRightModKey
                .SetDataBinding(ModKeysTable.Copy, "strDescription", "lngValue")
                If modKeyRows.Length > 0 Then
                    .SelectedValue = CType(clsSharedMethod.CIntNull(modKeyRows(0)("lngRightButtonKey"), 0), clsZalravio.eModifierKey)
                Else
                    .SelectedIndex = -1
                End If
            End With
        Catch ex As Exception
            ' Any failure is logged and the combos after the failing one stay as they were; the
            ' control still opens.
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()
        ' _ds must exist before any table property is read; the Load handler is the first reader.
        _ds = New DataSet
    End Sub

    ''' <summary>
    ''' Checks combos in the order left, center, right and, within each button, pedal, F-key,
    ''' modifier. The first empty one gets focus and the result is False, so the user is taken
    ''' straight to it.
    ''' </summary>
    Private Function ValidateSelections() As Boolean
        If cboLeftPedal.SelectedIndex < 0 Then
            cboLeftPedal.Focus()
            Return False
        ElseIf cboLeftFKey.SelectedIndex < 0 Then
            cboLeftFKey.Focus()
            Return False
        ElseIf cboLeftModKey.SelectedIndex < 0 Then
            cboLeftModKey.Focus()
            Return False

        ElseIf cboCenterPedal.SelectedIndex < 0 Then
            cboCenterPedal.Focus()
            Return False
        ElseIf cboCenterFKey.SelectedIndex < 0 Then
            cboCenterFKey.Focus()
            Return False
        ElseIf cboCenterModKey.SelectedIndex < 0 Then
            cboCenterModKey.Focus()
            Return False

        ElseIf cboRightPedal.SelectedIndex < 0 Then
            cboRightPedal.Focus()
            Return False
        ElseIf cboRightFKey.SelectedIndex < 0 Then
            cboRightFKey.Focus()
            Return False
        ElseIf cboRightModKey.SelectedIndex < 0 Then
            cboRightModKey.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns False when any two of the three F-key selections are equal and True when all differ;
    ''' e.g. left 3 and right 3 fail while 3, 4, 5 pass. Pedal and modifier choices may repeat.
    ''' </summary>
    Private Function CheckForFKeyDuplicates() As Boolean
        If Object.Equals(cboLeftFKey.SelectedValue, cboCenterFKey.SelectedValue) OrElse Object.Equals(cboLeftFKey.SelectedValue, cboRightFKey.SelectedValue) OrElse Object.Equals(cboCenterFKey.SelectedValue, cboRightFKey.SelectedValue) Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub Save()
        Try
            'Build the pedal assignments
            For i As Integer = 0 To 2
                ' The loop index doubles as the assignment type, so 0, 1 and 2 must match
                ' PedalAction, FKey and ModifierKey in eAssignmentTypes as
                ' LoadAssignmentComboBoxes reads them.
                ' The user's row of this type is updated; a new row is added only when there is none.
                Dim rows As DataRow() = PedalAssignmentTable.Select("lngAssignmentType=" & i)
                ' The saved row is reused so edits mark it Modified; a new row stays Detached
                ' until it is added below.
                Dim row As DataRow = If(rows.Length > 0, rows(0), PedalAssignmentTable.NewRow)
                With row
                    .Item("strUserName") = clsSharedMethod.CStrNull(UserName, "")
                    .Item("lngAssignmentType") = i

                    Select Case i
                        Case clsZalravio.eAssignmentTypes.PedalAction
                            .Item("lngLeftButtonkey") = clsSharedMethod.CIntNull(cboLeftPedal.SelectedValue, 0)
                            .Item("lngCenterButtonKey") = clsSharedMethod.CIntNull(cboCenterPedal.SelectedValue, 0)
                            .Item("lngRightButtonKey") = clsSharedMethod.CIntNull(cboRightPedal.SelectedValue, 0)
                        Case clsZalravio.eAssignmentTypes.FKey
                            .Item("lngLeftButtonkey") = clsSharedMethod.CIntNull(cboLeftFKey.SelectedValue, 0)
                            .Item("lngCenterButtonKey") = clsSharedMethod.CIntNull(cboCenterFKey.SelectedValue, 0)
                            .Item("lngRightButtonKey") = clsSharedMethod.CIntNull(cboRightFKey.SelectedValue, 0)
                        Case clsZalravio.eAssignmentTypes.ModifierKey
                            .Item("lngLeftButtonkey") = clsSharedMethod.CIntNull(cboLeftModKey.SelectedValue, 0)
                            .Item("lngCenterButtonKey") = clsSharedMethod.CIntNull(cboCenterModKey.SelectedValue, 0)
                            .Item("lngRightButtonKey") = clsSharedMethod.CIntNull(cboRightModKey.SelectedValue, 0)
                    End Select
                End With
                ' Only detached rows are added, so a reused row is never added twice and a new one
                ' becomes Added for the SQL step.
                If row.RowState = DataRowState.Detached Then PedalAssignmentTable.Rows.Add(row)
            Next

            ' GetChanges returns Nothing when no row was added or modified, and then no SQL is
            ' sent. Added rows become INSERTs with values in column order user, type, left,
            ' center, right; modified rows become UPDATEs matched on lngPedalAssignID.
            Dim dt As DataTable = PedalAssignmentTable.GetChanges, sqlList As New List(Of String)
            If Not dt Is Nothing Then
                For Each row As DataRow In dt.Rows

                    Select Case row.RowState
                        Case DataRowState.Added
                            sqlList.Add("INSERT INTO tblPedalAssignments VALUES ( '" & Replace(clsSharedMethod.CStrNull(row("strUserName"), ""), "'", "''") & "', " & clsSharedMethod.CIntNull(row("lngAssignmentType"), 0) & ", " & clsSharedMethod.CIntNull(row("lngLeftButtonKey"), 0) & ", " & clsSharedMethod.CIntNull(row("lngCenterButtonKey"), 0) & ", " & clsSharedMethod.CIntNull(row("lngRightButtonKey"), 0) & ")")
                        Case DataRowState.Modified
                            sqlList.Add("UPDATE tblPedalAssignments SET strUserName ='" & Replace(clsSharedMethod.CStrNull(row("strUserName"), ""), "'", "''") & "',lngAssignmentType=" & clsSharedMethod.CIntNull(row("lngAssignmentType"), 0) & ",lngLeftButtonKey=" & clsSharedMethod.CIntNull(row("lngLeftButtonKey"), 0) & ",lngCenterButtonKey=" & clsSharedMethod.CIntNull(row("lngCenterButtonKey"), 0) & ",lngRightButtonKey=" & clsSharedMethod.CIntNull(row("lngRightButtonKey"), 0) & " WHERE lngPedalAssignID=" & clsSharedMethod.CIntNull(row("lngPedalAssignID"), 0))
                    End Select
                Next

                ' All statements go in a single call with the Transaction execution type.
                If sqlList.Count > 0 Then clsDataAccess.SQLExecCmd(clsDataAccess.enumDatabaseRef.qualafen, sqlList, clsDataAccess.SQLExecutionType.Transaction, -1)
                ' Marks the rows unchanged so a later Save in this session does not resend them;
                ' if the call above throws, this is skipped and the changes stay pending.
                PedalAssignmentTable.AcceptChanges()
            End If

        Catch ex As Exception
            ' Errors are only logged and the caller is not told, so btnSave_Click closes the form
            ' either way.
            clsErrorLog.WriteErrorLog(ex, True, "", "", "")
        End Try
    End Sub

#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Reconcile differences between database and INI file and call table loading methods.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ucFootPedal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs before any table is read, so the assignment query triggered by
        ' LoadAssignmentComboBoxes sees the database after reconciliation.
        Call clsZalravio.ReconcileDatabaseAndINI()

        Call LoadAssignmentComboBoxes()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Validation runs before the duplicate check, so every F-key combo has a value when they
        ' are compared.
        If Not ValidateSelections() Then
            MessageBox.Show("You must make a selection in each combobox.", MyGlobals.Msg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        If Not CheckForFKeyDuplicates() Then
            MessageBox.Show("There are duplicate F-Key assignments. Each pedal must have a unique F-Key assigned.", MyGlobals.Msg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' The parent form closes after Save even if Save logged an error.
        Me.Save()
        Me.ParentForm.Close()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Closes without saving; edits stay only in the cached table.
        Me.ParentForm.Close()
    End Sub

#End Region
End Class
