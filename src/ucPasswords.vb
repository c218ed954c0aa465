''' <summary>
''' Edits an ordered list of distinct passwords held in a list box, which is the control's only
''' state. SetPasswords loads the list from an ArrayList and drops duplicates, and GetPasswords
''' writes it back in order into the caller's ArrayList. Add and Edit read the value from a
''' frmPassword dialog, while Up and Down move the selected entry one place. Enabler runs after each
''' change and enables the buttons from the selected position.
''' </summary>
Public Class ucPasswords
    Public Sub SetPasswords(ByRef arr As ArrayList)

        lstPasswords.Items.Clear()
        Dim strPassword As String
        For Each strPassword In arr
            ' A duplicate in the input is kept once, at its first position.
            If Not lstPasswords.Items.Contains(strPassword) Then
                lstPasswords.Items.Add(strPassword)
            End If
        Next
        Enabler()

    End Sub
    Public Sub GetPasswords(ByRef arr As ArrayList)

        ' The caller's list is emptied and refilled in place, so the same instance the caller
        ' holds gets the result.
        arr.Clear()
        Dim strPassword As String
        For Each strPassword In lstPasswords.Items
            If Not arr.Contains(strPassword) Then
                arr.Add(strPassword)
            End If
        Next

    End Sub

    Private Sub butAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdd.Click
        Dim frmPass As frmPassword = New frmPassword
        If frmPass.ShowDialog() = DialogResult.OK Then
            ' A password already in the list is not added again; the existing entry is selected
            ' instead.
            If Not lstPasswords.Items.Contains(frmPass.m_strPassword) Then
                lstPasswords.Items.Add(frmPass.m_strPassword)
                lstPasswords.SelectedIndex = lstPasswords.Items.Count - 1
            Else
                SelectPassword(frmPass.m_strPassword)
            End If

            Enabler()
        End If
        frmPass = Nothing
    End Sub

    Private Sub butEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butEdit.Click

        Dim nIdx As Integer = lstPasswords.SelectedIndex
        If nIdx < 0 Then Exit Sub
        Dim strExisting As String = lstPasswords.Items(nIdx).ToString

        Dim frmPass As frmPassword = New frmPassword
        ' The dialog opens prefilled with the current value.
        frmPass.m_strPassword = strExisting
        If frmPass.ShowDialog() = DialogResult.OK Then
            ' The old entry is removed before the duplicate check, so an unchanged value is put
            ' back at the same index; if the new value matches another entry, the edited one stays
            ' removed and that entry is selected, so the list shrinks by one.
            lstPasswords.Items.RemoveAt(nIdx)
            If Not lstPasswords.Items.Contains(frmPass.m_strPassword) Then
                lstPasswords.Items.Insert(nIdx, frmPass.m_strPassword)
                lstPasswords.SelectedIndex = nIdx
            Else
                SelectPassword(frmPass.m_strPassword)
            End If

            Enabler()
        End If
        frmPass = Nothing

    End Sub

    Private Sub butDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDel.Click
        If lstPasswords.SelectedIndex < 0 Then Exit Sub
        If MsgBox("Remove selected passwords?", MsgBoxStyle.YesNo, "Remove password") <> MsgBoxResult.Yes Then Exit Sub
        ' Enabler then sets the buttons for whatever selection remains after the removal.
        lstPasswords.Items.RemoveAt(lstPasswords.SelectedIndex)
        Enabler()
    End Sub

    Private Sub butUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butUp.Click
        Try
            Dim nIdx As Integer = lstPasswords.SelectedIndex
            ' Index 0 is already at the top, and -1 means nothing is selected.
            If nIdx <= 0 Then Exit Sub
            Dim strExisting As String = lstPasswords.Items(nIdx).ToString
            lstPasswords.Items.RemoveAt(nIdx)
            ' Remove-then-insert swaps the entry with the one above it; e.g. the entry at index 2
            ' moves to 1 and the entry at 1 moves to 2.
            lstPasswords.Items.Insert(nIdx - 1, strExisting)
            lstPasswords.SelectedIndex = nIdx - 1
            Enabler()
        Catch ex As Exception
            Dim nDummy As Long = 0
        End Try
    End Sub

    Private Sub butDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDown.Click
        Try
            Dim nIdx As Integer = lstPasswords.SelectedIndex
            If nIdx >= lstPasswords.Items.Count - 1 Then Exit Sub
            Dim strExisting As String = lstPasswords.Items(nIdx).ToString
            lstPasswords.Items.RemoveAt(nIdx)
            ' Mirror of the Up move: the entry swaps with the one below it, and the selection
            ' follows it.
            lstPasswords.Items.Insert(nIdx + 1, strExisting)
            lstPasswords.SelectedIndex = nIdx + 1
            Enabler()
        Catch ex As Exception
            Dim nDummy As Long = 0
        End Try
    End Sub

    Private Sub lstPasswords_DoubleClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPasswords.DoubleClick
        ' Reuses the Edit handler, which does not read its sender or event arguments.
        butEdit_Click(Nothing, Nothing)
    End Sub

    Private Sub lstWildcards_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPasswords.SelectedIndexChanged
        Enabler()
    End Sub


    Public Sub Enabler()

        Dim nIdx As Integer = lstPasswords.SelectedIndex

        ' Up needs an entry above the selection and Down an entry below it; e.g. with 3 entries
        ' and index 2 selected, Edit, Del and Up are enabled but Down is not.
        butEdit.Enabled = (nIdx >= 0)
        butDel.Enabled = (nIdx >= 0)
        butUp.Enabled = (nIdx > 0)
        butDown.Enabled = (nIdx >= 0) And (nIdx < lstPasswords.Items.Count - 1)
    End Sub

    Public Sub SelectPassword(ByVal strPassword As String)

        Dim nIndex As Integer
        For nIndex = 0 To lstPasswords.Items.Count - 1
            ' The first exact match is selected; with no match the selection is left unchanged.
            If CType(lstPasswords.Items(nIndex), String) = strPassword Then
                lstPasswords.SelectedIndex = nIndex
                Exit Sub
            End If
        Next
    End Sub

End Class
