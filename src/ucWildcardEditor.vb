''' <summary>
''' Holds a list box of wildcard strings that the user adds, edits, deletes and, when enabled,
''' reorders, with each entry entered through a frmWildcard dialog. The host loads the list with
''' SetElements or AddItems and reads it back with GetElements. Enabler recomputes which buttons are
''' usable after every change and whenever the selection moves. Duplicate checks made through
''' HasElement ignore case, while SetElements and GetElements compare exactly. The enum sits beside
''' the control.
''' </summary>
Public Enum PARProcessPriority
	[Default]
	Normal
	AboveNormal
	BelowNormal
	High
End Enum

Public Class ucWildcardEditor

	Dim m_bUpDownButtons As Boolean = False
	Dim m_bSortedList As Boolean = True
	Public m_strElementName As String = "Wildcard"
	Public m_bShowExamples As Boolean = True

	Public Property ElementName() As String
		Get
			Return m_strElementName
		End Get
		Set(ByVal Value As String)
			m_strElementName = Value
		End Set
	End Property

	Public Property ShowExamples() As Boolean
		Get
			Return m_bShowExamples
		End Get
		Set(ByVal Value As Boolean)
			m_bShowExamples = Value
		End Set
	End Property

	Public Property Sorted() As Boolean
		Get
			Return m_bSortedList
		End Get
		Set(ByVal Value As Boolean)
			m_bSortedList = Value
			' The value goes straight to the list box, so switching sorting on re-sorts the
			' entries already shown.
			lstWildcards.Sorted = m_bSortedList
		End Set
	End Property

	Public Property UpDownButtons() As Boolean
		Get
			Return m_bUpDownButtons
		End Get
		Set(ByVal Value As Boolean)
			m_bUpDownButtons = Value

			butUp.Visible = m_bUpDownButtons
			butDown.Visible = m_bUpDownButtons

			If m_bUpDownButtons Then
				' Sorting would undo manual moves, so showing the buttons turns sorting off
				' through the property. Hiding them does not turn sorting back on.
				Sorted = False
			End If
		End Set
	End Property
	''' <summary>
	''' Replaces the whole list. The Contains check is case-sensitive, so "*.txt" and "*.TXT" are
	''' both kept here, though HasElement treats them as equal.
	''' </summary>
	Sub SetElements(ByRef arr As ArrayList)
		lstWildcards.Items.Clear()
		Dim item As String
		For Each item In arr
			If lstWildcards.Items.Contains(item) = False Then
				lstWildcards.Items.Add(item)
			End If
		Next

		Enabler()

	End Sub

	''' <summary>
	''' Selects the first entry matching while ignoring case. If nothing matches, the current
	''' selection is left as it was.
	''' </summary>
	Sub SelectElement(ByVal strValue As String)
		Dim i As Integer

		For i = 0 To lstWildcards.Items.Count - 1

			Dim str As String = CType(lstWildcards.Items(i), String).ToLower
			If str = strValue.ToLower Then

				lstWildcards.SelectedIndex = i
				Return
			End If
		Next

	End Sub

	Function HasElement(ByVal strWildcard As String) As Boolean

		Dim item As String
		For Each item In lstWildcards.Items
			If item.ToLower = strWildcard.ToLower Then Return True
		Next

		Return False

	End Function

	''' <summary>
	''' Empties the caller's list first, then copies the entries in the order they are displayed.
	''' </summary>
	Sub GetElements(ByRef arr As ArrayList)
		Dim item As String
		arr.Clear()
		For Each item In lstWildcards.Items
			If arr.Contains(item) = False Then
				arr.Add(item)
			End If
		Next

	End Sub


	Private Sub butAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butAdd.Click
		Dim frm As frmWildcard = New frmWildcard

		frm.m_strElementName = m_strElementName
		frm.m_bShowExamples = m_bShowExamples

		If (frm.ShowDialog() = Windows.Forms.DialogResult.OK) Then

			' If the entry already exists in any letter case, nothing is added, but SelectElement
			' still highlights the existing entry.
			If HasElement(frm.m_strWildcard) = False Then
				lstWildcards.Items.Add(frm.m_strWildcard)
			End If

			SelectElement(frm.m_strWildcard)
			Enabler()
		End If

		frm = Nothing

	End Sub

	Private Sub butEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butEdit.Click
		Dim idx As Integer = lstWildcards.SelectedIndex

		If idx < 0 Then Exit Sub
		Dim str As String = lstWildcards.Items(idx).ToString


		Dim frm As frmWildcard = New frmWildcard

		frm.m_strElementName = m_strElementName
		frm.m_strWildcard = str
		frm.m_bShowExamples = m_bShowExamples

		If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then

			' Update
			lstWildcards.Items.RemoveAt(idx)

			' The old entry is removed first, so an unchanged value or a change of case alone is
			' not seen as a duplicate. With ["a","b"], editing "a" to "B" leaves ["b"] and selects
			' "b".
			If HasElement(frm.m_strWildcard) = False Then
				lstWildcards.Items.Insert(idx, frm.m_strWildcard)
			End If

			SelectElement(frm.m_strWildcard)
			Enabler()
		End If

		frm = Nothing

	End Sub

	Private Sub butDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butDel.Click
		If lstWildcards.SelectedIndex < 0 Then Exit Sub

		If MsgBox("Remove selected " + m_strElementName + "?", MsgBoxStyle.YesNo, "Remove " + m_strElementName) <> MsgBoxResult.Yes Then Exit Sub

		lstWildcards.Items.RemoveAt(lstWildcards.SelectedIndex)

		Enabler()
	End Sub

	Private Sub butUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butUp.Click
		Try
			Dim idx As Integer = lstWildcards.SelectedIndex

			' An index of 0 means the entry is already at the top, and -1 means nothing is
			' selected.
			If idx <= 0 Then Exit Sub
			Dim str As String = lstWildcards.Items(idx).ToString

			lstWildcards.Items.RemoveAt(idx)
			lstWildcards.Items.Insert(idx - 1, str)

			lstWildcards.SelectedIndex = idx - 1
			Enabler()

		Catch ex As Exception
			Dim x As Long = 0
		End Try
	End Sub

	Private Sub butDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butDown.Click
		Try
			Dim idx As Integer = lstWildcards.SelectedIndex

			' The last entry cannot move down. With an empty list, -1 >= -1 also exits.
			If idx >= lstWildcards.Items.Count - 1 Then Exit Sub
			Dim str As String = lstWildcards.Items(idx).ToString

			lstWildcards.Items.RemoveAt(idx)
			lstWildcards.Items.Insert(idx + 1, str)

			lstWildcards.SelectedIndex = idx + 1
			Enabler()

		Catch ex As Exception
			Dim x As Long = 0
		End Try
	End Sub

	Private Sub lstWildcards_DoubleClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstWildcards.DoubleClick
		' Double-click reuses the edit path, which does nothing when there is no selection.
		butEdit_Click(Nothing, Nothing)
	End Sub

	Private Sub lstWildcards_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstWildcards.SelectedIndexChanged
		Enabler()
	End Sub

	''' <summary>
	''' With three entries and index 2 selected, Edit, Delete and Up are enabled and Down is
	''' disabled. With no selection, every button is disabled.
	''' </summary>
	Private Sub Enabler()
		Dim idx As Integer = lstWildcards.SelectedIndex

		butEdit.Enabled = (idx >= 0)
		butDel.Enabled = (idx >= 0)

		butUp.Enabled = (idx > 0)
		butDown.Enabled = (idx >= 0) And (idx < lstWildcards.Items.Count - 1)

	End Sub

	''' <summary>
	''' Appends to the current entries, skipping any that match an existing entry while ignoring
	''' case.
	''' </summary>
	Public Sub AddItems(ByRef arr As ArrayList)

		Dim item As String
		For Each item In arr
			If HasElement(item) = False Then
				lstWildcards.Items.Add(item)
			End If
		Next

		Enabler()

	End Sub
End Class
