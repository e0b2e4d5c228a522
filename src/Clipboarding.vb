Imports System.Windows.Forms
Module Clipboarding
    ''' <summary>
    ''' Puts the selection on the clipboard as plain text, with conversion to other formats allowed;
    ''' an empty selection copies an empty string.
    ''' </summary>
    Public Sub CopySelectedText(ByVal text As TextBox)
        Dim DO1 As New DataObject
        DO1.SetData(DataFormats.Text, True, text.SelectedText)
        Clipboard.SetDataObject(DO1)
    End Sub

    Public Sub PasteSelectedText(ByVal text As TextBox)
        ' Nothing happens unless the clipboard holds text; the old selection start is kept so the
        ' caret can be put back after Text is reassigned.
        If Clipboard.GetDataObject.GetDataPresent(DataFormats.Text) Then
            Dim pos As Integer = text.SelectionStart
            If text.SelectionLength = 0 Then
                text.Text = text.Text.Insert(text.SelectionStart, Clipboard.GetDataObject.GetData(DataFormats.Text).ToString)
            Else
                ' Replace swaps every occurrence of the selected text in the box, not just the
                ' selected span: with "ab" selected in "abcab", pasting "X" gives "XcX".
                text.Text = text.Text.Replace(text.SelectedText, Clipboard.GetDataObject.GetData(DataFormats.Text).ToString)
            End If

            ' The caret returns to the old start, or to the end if the new text is shorter than
            ' that.
            If text.Text.Length >= pos Then
                text.SelectionStart = pos
            Else
                text.SelectionStart = text.Text.Length
            End If
        End If
    End Sub

    Public Sub RemoveSelectedText(ByVal text As TextBox)
        If text.SelectionLength > 0 Then
            Dim pos As Integer = text.SelectionStart
            ' As with pasting, every occurrence of the selected text is removed.
            text.Text = text.Text.Replace(text.SelectedText, "")
            If text.Text.Length >= pos Then
                text.SelectionStart = pos
            Else
                text.SelectionStart = text.Text.Length
            End If
        End If
    End Sub
End Module
