Module NumericBox
    Private Structure stTxtNum
        Dim isDecimal As Boolean
        Dim DefaultValue As String
        Dim Negative As Boolean
        Dim ShowError As Boolean
    End Structure

    ''' <summary>
    ''' Entries are keyed by control Name, so controls that share a Name share one set of options.
    ''' </summary>
    Dim dic As New Dictionary(Of String, stTxtNum)

    ''' <param name="isDecimal">Valori decimali</param>
    ''' <param name="Negative">Valori negativi</param>
    ''' <param name="defaultValue">Valore di default</param>
    ''' <param name="showError">Mostra messaggio di errore</param>
    Friend Sub TextBoxToNumeric(ByRef sender As Control _
                         , Optional ByVal isDecimal As Boolean = True _
                         , Optional ByVal Negative As Boolean = True _
                         , Optional ByVal defaultValue As String = "" _
                         , Optional ByVal ShowError As Boolean = True)

        Dim tag As New NumericBox.stTxtNum
        ' The options are stored once per Name; the handlers go on every control, so a form
        ' opened again, or another form's box with the same Name, is checked too.
        If dic.TryGetValue(sender.Name, tag) = False Then
            dic.Add(sender.Name, tag)
        End If
        AddHandler sender.KeyDown, AddressOf KeyDown
        AddHandler sender.Validating, AddressOf Validating
        tag.isDecimal = isDecimal
        tag.DefaultValue = defaultValue

        tag.Negative = Negative
        tag.ShowError = ShowError


        ' stTxtNum is a value type, so the edited copy must be written back.
        dic(sender.Name) = tag
    End Sub

    Private Sub Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim tag As New NumericBox.stTxtNum
        ' An unregistered Name leaves tag at its defaults, so negatives are rejected with no
        ' message.
        dic.TryGetValue(CStr(sender.name), tag)

        ' Empty text passes here; the default value is filled in only afterwards.
        If Not sender.text = "" AndAlso Not IsNumeric(sender.Text) = True Then
            e.Cancel = True
            If tag.ShowError = True Then
                MsgBox("Valore non valido")
            End If
        End If

        If tag.DefaultValue <> "" AndAlso (sender.text = "") Then
            sender.text = tag.DefaultValue
        End If
        ' Val reads the leading number, so "-2" gives -2 and is rejected.
        If tag.Negative = False AndAlso Val(sender.text) < 0 Then
            If tag.ShowError = True Then
                MsgBox("Valore non valido")
            End If
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Disposing TextBox Handler.
    ''' </summary>
    ''' <param name="sender">TextBox</param>
    Friend Function TextBoxToNumericDispose(ByRef sender As TextBox) As Boolean
        Try

            RemoveHandler sender.KeyDown, AddressOf KeyDown
            RemoveHandler sender.Validating, AddressOf Validating

            dic.Remove(sender.Name)

        Catch ex As Exception

        End Try

        ' Always returns False (Nothing), whether or not removal worked.
        Return Nothing
    End Function

 
    ''' <summary>
    ''' KeyDown ON textbox ( NumericBox Handler )
    ''' </summary>
    ''' <param name="sender">Control sender</param>
    ''' <param name="e">KeyDownEventArgs</param>
    ''' <remarks># Evento selezionato dalla tastiera. 
    ''' Gli input semplici bloccano tutti gli altri tasti
    '''  cursor key  (supportati solo su keydown evt)
    ''' edit key (supportati su keydown evt)</remarks>
    Private Sub KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim tag As New NumericBox.stTxtNum
        dic.TryGetValue(CStr(sender.name), tag)
        ' intercept event and handle it to forbid not numeric key
        ' number range from VirtKeys 048 to 057 (or 096 to 105 on numerickeypad)
        Select Case e.KeyCode
            ' KeyCode carries no modifiers, so a digit key is accepted whatever the Shift state.
            Case Keys.NumPad0 To Keys.NumPad9, Keys.D0 To Keys.D9
                e.SuppressKeyPress = False
            Case Keys.OemMinus, Keys.Oemplus, Keys.Subtract
               
                ' Plus is always allowed; minus is blocked only when negatives are off.
                e.SuppressKeyPress = tag.Negative = False And e.KeyCode <> Keys.Oemplus

                'decimal point, comma
            Case Keys.Decimal, Keys.Oemcomma, Keys.Separator
                ' If the Name is unregistered, the separator key keeps its default and is allowed.
                If dic.TryGetValue(CStr(sender.name), tag) Then

                    e.SuppressKeyPress = (tag.isDecimal = False)

                End If
                'arrow keys move
            Case Keys.Home, Keys.End, Keys.Left, Keys.Right, Keys.Up, Keys.Down

                'delete, backspace, shift , control , return, Insert
            Case Keys.Delete, Keys.Back, Keys.ShiftKey, Keys.ControlKey, Keys.Return, Keys.Insert

            Case Else
                ' suppress any other keyboard hit
                e.SuppressKeyPress = True
        End Select
    End Sub


End Module
