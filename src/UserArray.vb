''' <summary>
''' Applies per-policy user rights to the controls of the Config form, combining the rights strings
''' held in UserArrays with the license named in CurrentLicense. CheckPolicy reads
''' UserPolicies.PolicyGrid, whose column 0 holds a policy name. The row index of a matching name
''' selects the rights value in column 1 of UserArrays, so the two must stay row-aligned. Each
''' rights value is reduced by the current license to a zero or nonzero result. That result locks or
''' unlocks grid columns, Enabled or ReadOnly properties, Tag markers or the SpeedButtonLocked flag.
''' UserArrays and PolicyGrid must both be filled before CheckPolicy is called, and a policy with no
''' matching row leaves its targets exactly as they were.
''' </summary>
Module UserArray
    ''' <summary>
    ''' Rights table indexed by PolicyGrid row: row j holds the rights for PolicyGrid row j as a
    ''' numeric string in column 1. Upper bounds of 100 give 101 rows, so a PolicyGrid with more
    ''' than 101 rows makes the lookups below throw IndexOutOfRangeException. Column 0 is not read
    ''' anywhere in this module.
    ''' </summary>
    Public UserArrays(100, 1) As String

    ''' <summary>
    ''' Re-applies every lock from scratch each time it runs, so calling it again after
    ''' CurrentLicense or UserArrays changes brings the Config form up to date, but only for targets
    ''' whose policy name is found in the grid.
    ''' </summary>
    Public Function CheckPolicy() As Boolean       'Set Policies
        ' One scratch value is shared by all blocks below; each match overwrites it with a fresh
        ' Val result before masking, so no earlier block's outcome can leak into a later decision.
        Dim Righstval As Integer = 0
        ' The loop stops at ColumnCount - 2, so the last PCConfig column is never examined by this
        ' pass and keeps whatever ReadOnly state it already had, as does any column whose name has
        ' no policy row.
        For i As Integer = 0 To Config.PCConfig.ColumnCount - 2 'Change Colum Header
            ' Every policy row is scanned rather than stopping at the first hit, so if two rows
            ' carry the same name the later row's rights decide the column.
            For j As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1
                If Config.PCConfig.Columns(i).Name = UserPolicies.PolicyGrid.Item(0, j).Value Then
                    ' Val takes the leading number of the rights string and yields 0 for empty or
                    ' non-numeric text; a 0 here locks the target under every license except Lic4.
                    Righstval = Microsoft.VisualBasic.Val(UserArrays(j, 1))
                    ' The license masks out one bit: Lic1 keeps bit value 1, Lic2 keeps 2, Lic3
                    ' keeps 4. Example: rights "5" (binary 101) gives 5 And 1 = 1 under Lic1
                    ' (unlocked), 5 And 2 = 0 under Lic2 (locked), 5 And 4 = 4 under Lic3
                    ' (unlocked).
                    If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                    If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                    If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                    ' Lic4 replaces the rights with 99, a nonzero value, so every matched target
                    ' is unlocked whatever is stored. A license string other than these four
                    ' leaves the raw rights unmasked, so any nonzero rights value unlocks.
                    If CurrentLicense = "Lic4" Then Righstval = 99
                    ' Only zero versus nonzero matters from here on; which bit survived the mask
                    ' is not used further.
                    If Not Righstval = 0 Then
                        Config.PCConfig.Columns(i).ReadOnly = False
                    Else
                        Config.PCConfig.Columns(i).ReadOnly = True
                    End If
                End If
            Next
        Next

        ' LocalSettings is matched by exact name; besides the Tag marker its Enabled property is
        ' switched, so a lock takes effect on the control itself and not just on its Tag.
        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values
            If "LocalSettings" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.LocalSettings.Tag = "Unlocked"
                    Config.LocalSettings.Enabled = True
                Else
                    Config.LocalSettings.Tag = "Locked"
                    Config.LocalSettings.Enabled = False
                End If
            End If
        Next

        ' Same column pass as for PCConfig, and again the last DataGrid column is skipped and
        ' keeps its existing ReadOnly state.
        For i As Integer = 0 To Config.DataGrid.ColumnCount - 2   'Change Colum Header
            For j As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1
                If Config.DataGrid.Columns(i).Name = UserPolicies.PolicyGrid.Item(0, j).Value Then
                    Righstval = Microsoft.VisualBasic.Val(UserArrays(j, 1))
                    If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                    If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                    If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                    If CurrentLicense = "Lic4" Then Righstval = 99
                    If Not Righstval = 0 Then
                        Config.DataGrid.Columns(i).ReadOnly = False
                    Else
                        Config.DataGrid.Columns(i).ReadOnly = True
                    End If
                End If
            Next
        Next

        ' Unlike the other grids, UserGrid is scanned up to ColumnCount - 1, so every one of its
        ' columns can be locked or unlocked by a matching policy.
        For i As Integer = 0 To Config.UserGrid.ColumnCount - 1   'Change Colum Header
            For j As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1
                If Config.UserGrid.Columns(i).Name = UserPolicies.PolicyGrid.Item(0, j).Value Then
                    Righstval = Microsoft.VisualBasic.Val(UserArrays(j, 1))
                    If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                    If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                    If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                    If CurrentLicense = "Lic4" Then Righstval = 99
                    If Not Righstval = 0 Then
                        Config.UserGrid.Columns(i).ReadOnly = False
                    Else
                        Config.UserGrid.Columns(i).ReadOnly = True
                    End If
                End If
            Next
        Next

        ' IOGrid gets the same treatment as PCConfig and DataGrid, with its last column left out
        ' of the pass.
        For i As Integer = 0 To Config.IOGrid.ColumnCount - 2   'Change Colum Header
            For j As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1
                If Config.IOGrid.Columns(i).Name = UserPolicies.PolicyGrid.Item(0, j).Value Then
                    Righstval = Microsoft.VisualBasic.Val(UserArrays(j, 1))
                    If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                    If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                    If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                    If CurrentLicense = "Lic4" Then Righstval = 99
                    If Not Righstval = 0 Then
                        Config.IOGrid.Columns(i).ReadOnly = False
                    Else
                        Config.IOGrid.Columns(i).ReadOnly = True
                    End If
                End If
            Next
        Next

        ' CamGrid stops at ColumnCount - 3, so its last two columns are never touched by the
        ' policy pass.
        For i As Integer = 0 To Config.CamGrid.ColumnCount - 3   'Change Colum Header
            For j As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1
                If Config.CamGrid.Columns(i).Name = UserPolicies.PolicyGrid.Item(0, j).Value Then
                    Righstval = Microsoft.VisualBasic.Val(UserArrays(j, 1))
                    If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                    If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                    If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                    If CurrentLicense = "Lic4" Then Righstval = 99
                    If Not Righstval = 0 Then
                        Config.CamGrid.Columns(i).ReadOnly = False
                    Else
                        Config.CamGrid.Columns(i).ReadOnly = True
                    End If
                End If
            Next
        Next

        ' Runs after the UserGrid column pass, so for every license but Lic4 these per-cell
        ' settings on the first row are applied on top of the column states. UserGrid must have at
        ' least one row whenever it has columns, because Rows(0) is indexed on each iteration.
        If Not CurrentLicense = "Lic4" Then
            For i As Integer = 0 To Config.UserGrid.ColumnCount - 1   'Change Colum Header
                ' Under Lic1 only the cell at column index 3 of row 0 is made editable; under
                ' Lic2, Lic3 or any other non-Lic4 license every cell of row 0 becomes read-only.
                ' Lic4 skips the whole block, leaving row 0 to the column settings.
                If i = 3 And CurrentLicense = "Lic1" Then
                    Config.UserGrid.Rows(0).Cells(i).ReadOnly = False
                Else
                    Config.UserGrid.Rows(0).Cells(i).ReadOnly = True
                End If
            Next
        End If

        ' From here each block looks up one named policy and marks one Config control. Most set
        ' only Tag to "Unlocked" or "Locked" and leave Enabled untouched, so for them the lock is
        ' only a marker stored on the control.
        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            ' The literal name is compared with the value in column 0 of each policy row; rows
            ' holding any other name are passed over and leave the Tag as it was.
            If "MenuStripExit" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.MenuStripExit.Tag = "Unlocked"
                Else
                    Config.MenuStripExit.Tag = "Locked"
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            ' Like every name block, all rows are walked and each matching row rewrites the Tag,
            ' so with duplicate names the last matching row decides.
            If "MenuStripLogout" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.MenuStripLogout.Tag = "Unlocked"
                Else
                    Config.MenuStripLogout.Tag = "Locked"
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            If "MenustripSync" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.MenustripSync.Tag = "Unlocked"
                Else
                    Config.MenustripSync.Tag = "Locked"
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            ' InfoStripButton and LicenseStripButton get only a Tag marker here; nothing in this
            ' method enables or disables them.
            If "InfoStripButton" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.InfoStripButton.Tag = "Unlocked"
                Else
                    Config.InfoStripButton.Tag = "Locked"
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            If "LicenseStripButton" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.LicenseStripButton.Tag = "Unlocked"
                Else
                    Config.LicenseStripButton.Tag = "Locked"
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            ' UserGroups is likewise marked through its Tag only, with no change to its Enabled
            ' state.
            If "UserGroups" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.UserGroups.Tag = "Unlocked"

                Else
                    Config.UserGroups.Tag = "Locked"
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            If "DestinationDir" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.DestinationDir.Tag = "Unlocked"
                Else
                    Config.DestinationDir.Tag = "Locked"
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            If "ClientGroupButton" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.ClientGroupButton.Tag = "Unlocked"
                Else
                    Config.ClientGroupButton.Tag = "Locked"
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            ' The three data-server policies (abort, start, port) are evaluated independently, so
            ' a user can hold rights to one of them without the others.
            If "DataServerAbort" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.DataServerAbort.Tag = "Unlocked"
                Else
                    Config.DataServerAbort.Tag = "Locked"
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            If "DataServerStart" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.DataServerStart.Tag = "Unlocked"
                Else
                    Config.DataServerStart.Tag = "Locked"
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            If "DataServerPort" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.DataServerPort.Tag = "Unlocked"
                Else
                    Config.DataServerPort.Tag = "Locked"
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            ' MainServerIP and MainServerPort also toggle ReadOnly along with the Tag, so a locked
            ' value stays on screen but cannot be edited.
            If "MainServerIP" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.MainServerIP.Tag = "Unlocked"
                    Config.MainServerIP.ReadOnly = False
                Else
                    Config.MainServerIP.Tag = "Locked"
                    Config.MainServerIP.ReadOnly = True
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            If "MainServerPort" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.MainServerPort.Tag = "Unlocked"
                    Config.MainServerPort.ReadOnly = False
                Else
                    Config.MainServerPort.Tag = "Locked"
                    Config.MainServerPort.ReadOnly = True
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            ' The output and input group boxes are enabled or disabled as a whole; in Windows
            ' Forms disabling a container also disables every control placed inside it.
            If "OutputGroupBox" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.OutputGroupBox.Tag = "Unlocked"
                    Config.OutputGroupBox.Enabled = True
                Else
                    Config.OutputGroupBox.Tag = "Locked"
                    Config.OutputGroupBox.Enabled = False
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            If "InputGroupBox" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.InputGroupBox.Tag = "Unlocked"
                    Config.InputGroupBox.Enabled = True
                Else
                    Config.InputGroupBox.Tag = "Locked"
                    Config.InputGroupBox.Enabled = False
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            ' DeleteLog, SaveLog and PrintLog each follow their own policy row and receive only a
            ' Tag marker.
            If "DeleteLog" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.DeleteLog.Tag = "Unlocked"
                Else
                    Config.DeleteLog.Tag = "Locked"
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            If "SaveLog" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.SaveLog.Tag = "Unlocked"
                Else
                    Config.SaveLog.Tag = "Locked"
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            If "PrintLog" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    Config.PrintLog.Tag = "Unlocked"
                Else
                    Config.PrintLog.Tag = "Locked"
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            ' Matched by substring through InStr instead of equality: any policy name containing
            ' "CheckDays" qualifies, since InStr returns 0 only when the text is absent. If
            ' several rows match, the last one processed decides for all four controls.
            If Not InStr(UserPolicies.PolicyGrid.Item(0, i).Value, "CheckDays") = 0 Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    ' The four day-range controls share this single policy, so they are always
                    ' locked or unlocked together.
                    Config.CheckDays1.Tag = "Unlocked"
                    Config.CheckDays8.Tag = "Unlocked"
                    Config.CheckDays30.Tag = "Unlocked"
                    Config.CheckDaysNolimit.Tag = "Unlocked"
                Else
                    Config.CheckDays1.Tag = "Locked"
                    Config.CheckDays8.Tag = "Locked"
                    Config.CheckDays30.Tag = "Locked"
                    Config.CheckDaysNolimit.Tag = "Locked"
                End If
            End If
        Next

        For i As Integer = 0 To UserPolicies.PolicyGrid.RowCount - 1 'Change Values

            ' This policy drives the SpeedButtonLocked flag instead of a control, and the sense is
            ' inverted: nonzero rights set it to False, zero rights set it to True.
            If "SPButProperty" = UserPolicies.PolicyGrid.Item(0, i).Value Then
                Righstval = Microsoft.VisualBasic.Val(UserArrays(i, 1))
                If CurrentLicense = "Lic1" Then Righstval = Righstval And 1
                If CurrentLicense = "Lic2" Then Righstval = Righstval And 2
                If CurrentLicense = "Lic3" Then Righstval = Righstval And 4
                If CurrentLicense = "Lic4" Then Righstval = 99
                If Not Righstval = 0 Then
                    SpeedButtonLocked = False
                Else
                    SpeedButtonLocked = True
                End If
            End If
        Next

    End Function
End Module
