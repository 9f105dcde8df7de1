' ucFootPedal, "PEDAL ASSIGNMENTS". Each pedal has an action, an F-key and a modifier
' combo; the rows are one per assignment type (0 action, 1 F-key, 2 modifier) with the left,
' center and right pedal's values.
Imports System.IO
Imports System.Linq

''' <summary>
''' Drives ucFootPedal through the shared UI harness, one test per behaviour: each test resets the
''' data, opens the control in its modal form, picks entries in the nine combos and presses Save,
''' with Dialogs scripting the message boxes that answer bad choices. Each result is checked twice:
''' Stored reads tuser's rows in tblPedalAssignments as one "type:left,center,right" group per row,
''' and Shown reads back what the combos display once the screen is reopened. The last test starts
''' from INI values instead of rows, and the first also checks that saving writes the F-keys back to
''' the INI.
''' </summary>
Public Class FootPedalTests

    ''' <summary>
    ''' This order sets both which pedal each array element goes to in Choose and the order of the
    ''' groups in Shown; each name is spliced into combo names such as cboLeftFKey.
    ''' </summary>
    Private Shared ReadOnly Pedals() As String = {"Left", "Center", "Right"}

    ''' <summary>Chooses the action, F-key and modifier of the three pedals, left to right.</summary>
    Private Shared Sub Choose(ByVal uc As ucFootPedal, ByVal actions() As String, ByVal fkeys() As String, ByVal mods() As String)
        For i As Integer = 0 To 2
            ' Element i of each array goes to pedal i, so every array passed in needs at least
            ' three entries.
            Pick(Ctl(Of ComboBox)(uc, "cbo" & Pedals(i) & "Pedal"), actions(i))
            Pick(Ctl(Of ComboBox)(uc, "cbo" & Pedals(i) & "FKey"), fkeys(i))
            Pick(Ctl(Of ComboBox)(uc, "cbo" & Pedals(i) & "ModKey"), mods(i))
        Next
    End Sub

    ''' <summary>What the nine combos show, pedal by pedal.</summary>
    Private Shared Function Shown(ByVal uc As ucFootPedal) As String
        ' A combo's three texts are joined with "/" and the pedals with spaces, so a screen with
        ' nothing chosen reads "// // //".
        Return String.Join(" ", Pedals.Select(Function(p) String.Join("/", {"Pedal", "FKey", "ModKey"}.Select(Function(k) Ctl(Of ComboBox)(uc, "cbo" & p & k).Text))))
    End Function

    Private Shared Function Stored() As String
        ' The || concatenation makes one string per row, such as "1:113,114,115"; ordering by
        ' assignment type keeps the groups in 0, 1, 2 order, and no rows gives an empty string.
        Return String.Join(" ", Rows("SELECT lngAssignmentType||':'||lngLeftButtonKey||','||lngCenterButtonKey||','||lngRightButtonKey FROM tblPedalAssignments WHERE strUserName='tuser' ORDER BY lngAssignmentType, lngPedalAssignID").Cast(Of DataRow).Select(Function(r) r(0).ToString))
    End Function

    ' F2=113, F3=114, F4=115; Shift=65536.
    <Fact>
    Public Sub Save_asks_for_every_choice_writes_them_closes_and_reopening_shows_them_with_the_INI_reconciled()
        Ui.Run(Sub()
                   Reset()
                   Dim uc As New ucFootPedal
                   Assert.True(Ui.Open(uc, Sub(f)
                                               Assert.Equal("PEDAL ASSIGNMENTS", f.Text)
                                               Assert.Equal("// // //", Shown(uc))
                                               ' This answer is queued before the first Save so
                                               ' that it closes the message box raised for the
                                               ' empty combos; the second Save closes the form,
                                               ' which Ui.Open reports as True.
                                               Dialogs.Click("OK")
                                               Dialogs.Press(f, "Save")
                                               Assert.Contains("You must make a selection in each combobox.", Dialogs.Last)
                                               Choose(uc, {"Rewind", "PlayPause", "FastForward"}, {"F2", "F3", "F4"}, {"<None>", "<None>", "<Shift>"})
                                               Dialogs.Press(f, "Save")
                                           End Sub), "Save closes the screen")
                   ' Rewind, PlayPause and FastForward are stored as 0, 1 and 3; F2 to F4 as key
                   ' codes 113 to 115; <Shift> as 65536 and <None> as 0.
                   Assert.Equal("0:0,1,3 1:113,114,115 2:0,0,65536", Stored())
                   uc = New ucFootPedal
                   Ui.Open(uc, Sub(f) Assert.Equal("Rewind/F2/<None> PlayPause/F3/<None> FastForward/F4/<Shift>", Shown(uc)))
                   Assert.Equal("113,114,115", clsSharedMethod.ReadUserIniValue("zalravio_pedal", "FKey", "", False))
               End Sub)
    End Sub

    <Fact>
    Public Sub Duplicate_F_keys_are_refused_with_a_message()
        Ui.Run(Sub()
                   Reset()
                   Dim uc As New ucFootPedal
                   Ui.Open(uc, Sub(f)
                                   ' F5 in the middle is distinct, so the refusal comes only from
                                   ' F2 on both the left and the right pedal.
                                   Choose(uc, {"Rewind", "PlayPause", "FastForward"}, {"F2", "F5", "F2"}, {"<None>", "<None>", "<None>"})
                                   Dialogs.Click("OK")
                                   Dialogs.Press(f, "Save")
                                   Assert.Contains("There are duplicate F-Key assignments.", Dialogs.Last)
                               End Sub)
                   Assert.Equal("", Stored())
               End Sub)
    End Sub

    <Fact>
    Public Sub Saving_again_updates_the_users_three_rows_and_reopening_shows_the_latest()
        Ui.Run(Sub()
                   Reset()
                   ' The two saves differ only in the center F-key: F3 (114) first, then F6 (117).
                   For Each center As String In {"F3", "F6"}
                       Dim uc As New ucFootPedal
                       Ui.Open(uc, Sub(f)
                                       Choose(uc, {"Rewind", "PlayPause", "FastForward"}, {"F2", center, "F4"}, {"<None>", "<Ctrl>", "<None>"})
                                       Dialogs.Press(f, "Save")
                                   End Sub)
                   Next
                   ' Still three groups, with 117 in the center and <Ctrl> stored as 131072, so
                   ' the second save replaced the first one's values rather than adding rows.
                   Assert.Equal("0:0,1,3 1:113,117,115 2:0,131072,0", Stored())
                   Dim uc2 As New ucFootPedal
                   Ui.Open(uc2, Sub(f) Assert.Equal("Rewind/F2/<None> PlayPause/F6/<Ctrl> FastForward/F4/<None>", Shown(uc2)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Opening_inserts_the_INI_assignments_when_the_database_has_none()
        Ui.Run(Sub()
                   Reset()
                   ' These lines are appended without a section header, so they join whatever
                   ' section ends the restored INI; 3,1,0 puts FastForward on the left and Rewind
                   ' on the right, and 120 to 122 are F9 to F11.
                   File.AppendAllText(clsSharedMethod.UserIniFile, "PedalAction=3,1,0" & vbLf & "FKey=120,121,122" & vbLf & "ModifierKey=131072,0,0" & vbLf)
                   Dim uc As New ucFootPedal
                   Ui.Open(uc, Sub(f) Assert.Equal("FastForward/F9/<Ctrl> PlayPause/F10/<None> Rewind/F11/<None>", Shown(uc)))
                   Assert.Equal("0:3,1,0 1:120,121,122 2:131072,0,0", Stored())
               End Sub)
    End Sub

End Class
