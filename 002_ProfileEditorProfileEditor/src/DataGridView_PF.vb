Imports System.ComponentModel

Public Class DataGridView_PF
   Inherits DMDataGridView

   Private IsCellSelected As Boolean
   Public Delegate Sub ComboBoxCheckBoxCellValueChangedEventHandler(sender As Object, e As DataGridViewCellEventArgs)
   Public Event ComboBoxCheckBoxCellValueChanged As ComboBoxCheckBoxCellValueChangedEventHandler

   Private Sub Me_CurrentCellDirtyStateChanged(sender As Object,
                                                e As EventArgs) Handles Me.CurrentCellDirtyStateChanged
      'Required to trigger cell value changed event
      If IsCurrentCellDirty Then CommitEdit(DataGridViewDataErrorContexts.Commit)
   End Sub

   Private Sub Me_EditingControlShowing(sender As Object,
                                        e As DataGridViewEditingControlShowingEventArgs) Handles Me.EditingControlShowing
      Dim tb As TextBox

      tb = TryCast(e.Control, TextBox)
      ' The grid reuses one editing TextBox for every text cell. Handlers a previous cell attached
      ' are removed first, or they would pile up and frequency checks would run in a Name cell.
      If tb IsNot Nothing Then

         'Remove all possible KeyPress event handlers used by this object and its derivatives
         RemoveHandler tb.KeyPress, AddressOf TextBox_KeyPressNumbersAndPeriodOnly
         RemoveHandler tb.Leave, AddressOf TextBox_LeaveFreq
         RemoveHandler tb.Validating, AddressOf TextBox_FreqValidating
         RemoveHandler tb.Leave, AddressOf TextBox_LeaveFtoTone
         RemoveHandler tb.KeyPress, AddressOf TextBox_KeyPressLegalCharactersOnly

         'Add the appropriate KeyPress and Leave event handlers based on the cell's column
         If Columns(CurrentCell.ColumnIndex).Name.Contains("Frequency") OrElse
               Columns(CurrentCell.ColumnIndex).Name.Contains("Lower") OrElse
               Columns(CurrentCell.ColumnIndex).Name.Contains("Upper") Then

            ' Column names are matched by case-sensitive substring, and this branch is tested
            ' first. A name holding both "Frequency" and "Tone" gets frequency handling.
            AddHandler tb.KeyPress, AddressOf TextBox_KeyPressNumbersAndPeriodOnly
            AddHandler tb.Leave, AddressOf TextBox_LeaveFreq
            AddHandler tb.Validating, AddressOf TextBox_FreqValidating

         ElseIf Columns(CurrentCell.ColumnIndex).Name.Contains("Tone") Then

            AddHandler tb.Leave, AddressOf TextBox_LeaveFtoTone

         ElseIf Columns(CurrentCell.ColumnIndex).Name.Contains("Name") Then

            AddHandler tb.KeyPress, AddressOf TextBox_KeyPressLegalCharactersOnly

         End If

      End If
   End Sub

   ' <summary>
   ' Limits textbox input to legal scanner characters
   ' </summary>
   Private Sub TextBox_KeyPressLegalCharactersOnly(sender As Object,
                                      e As KeyPressEventArgs)
      e.Handled = ScannerLegalCharactersOnly_C(e)

   End Sub

   ' <summary>
   ' Limits textbox input to only numbers and period
   ' </summary>
   Private Sub TextBox_KeyPressNumbersAndPeriodOnly(sender As Object,
                                        e As KeyPressEventArgs)
      e.Handled = TextBoxNumbersAndPeriodOnly(e)
   End Sub

   ' <summary>
   ' Formats the frequency value to a true frequency value
   ' Updates the cell's value and triggers cell value changed event (for Enter key)
   ' </summary>
   ' <remarks>
   '    Invoked by: Cell editing control Leave event handler
   ' </remarks>
   Private Sub TextBox_LeaveFreq(sender As Object, e As EventArgs)
      Dim tb As TextBox
      tb = CType(sender, TextBox)
      ' This assumes CurrentCell is still the cell this TextBox was editing.
      tb.Text = FormatFreq(tb.Text.Trim)
      CurrentCell.Value = tb.Text

   End Sub

   ' <summary>
   ' Converts user keypress input to an F-tone value
   ' Updates cell's value and triggers cell value changed event (for Enter key)
   ' </summary>
   Private Sub TextBox_LeaveFtoTone(sender As Object, e As EventArgs)
      Dim tb As TextBox
      tb = CType(sender, TextBox)
      tb.Text = ConvertKeyboardInputToneToDisplay(tb.Text.Trim)
      CurrentCell.Value = tb.Text

   End Sub

   ' <summary>
   ' Checks if the cell's textbox value is in the correct range
   ' and if not - reposition the cursor
   ' </summary>
   ' <remarks>
   '    Invoked by: Cell editing control validating event handler
   ' </remarks>
   Private Sub TextBox_FreqValidating(sender As Object, e As CancelEventArgs)
      Dim tb As TextBox
      Dim centerFreq As Boolean
      tb = CType(sender, TextBox)

      'Check for Lower, Upper and Center Frequency Fields
      If Columns(CurrentCell.ColumnIndex).Name.Contains("Lower") OrElse
      Columns(CurrentCell.ColumnIndex).Name.Contains("Upper") OrElse
      Columns(CurrentCell.ColumnIndex).Name.Contains("CenterFrequency") Then
         ' False for Lower, Upper and CenterFrequency columns, True for the other frequency
         ' columns. It is passed to IsInRange as is.
         centerFreq = False
      Else
         centerFreq = True

      End If

      ' Leave runs before Validating, so the text checked here has already been through
      ' FormatFreq.
      If Not IsInRange(tb.Text, centerFreq) Then
         Message(Me, "Frequency out of range")
         e.Cancel = True
         tb.Focus()

      End If
   End Sub

   ''' <summary>
   ''' Raises ComboBoxCheckBoxCellValueChanged for combobox and checkbox cells
   ''' </summary>
   ''' <remarks>
   ''' Event triggered by CurrentCellDirtyStateChanged event
   ''' </remarks>
   Private Sub Me_CellValueChanged(sender As Object,
                                   e As DataGridViewCellEventArgs) Handles Me.CellValueChanged
      ' The test is on CurrentCell, not on the cell in e. With the commit in
      ' Me_CurrentCellDirtyStateChanged, a checkbox click or combobox pick raises the event
      ' straight away, not only when the cell is left.
      If TypeOf CurrentCell Is DataGridViewCheckBoxCell OrElse
         TypeOf CurrentCell Is DataGridViewComboBoxCell Then

         RaiseEvent ComboBoxCheckBoxCellValueChanged(sender, e)
      End If
   End Sub

   ''' <summary>
   ''' Used to clear grid's selection
   ''' </summary>
   ''' <remarks>
   ''' Avoid having phantom dashes in empty grid cells on Rec. Scan and Custom Search grids
   ''' </remarks>
   Private Sub Me_VisibleChanged(sender As Object,
                                 e As EventArgs) Handles Me.VisibleChanged
      ' Runs both when the grid is shown and when it is hidden.
      ClearSelection()
   End Sub

   ''' <summary>
   ''' Used for row/column selection toggle
   ''' </summary>
   Protected Overrides Sub OnCellMouseDown(e As DataGridViewCellMouseEventArgs)
      ' Only the top-left corner cell lands here, and the base handler is not called for it. Each
      ' click flips between select all and clear.
      If e.ColumnIndex = -1 AndAlso e.RowIndex = -1 Then
         IsCellSelected = Not IsCellSelected
         Main.fMain.Cursor = Cursors.WaitCursor
         If IsCellSelected Then
            SelectAll()
         Else
            ClearSelection()
         End If
         Main.fMain.Cursor = Cursors.Arrow
      Else
         'Must keep track of data cell clicks
         If e.RowIndex <> -1 Then IsCellSelected = False
         ' A data cell click resets the toggle, so the next corner click selects all. Column
         ' header clicks leave the toggle as it is.
         MyBase.OnCellMouseDown(e)
      End If
   End Sub
End Class
