Imports system.text
Imports system.io
Imports system.xml
Imports System.Collections.Generic
Imports System.Windows.Forms.Cursor

Public Class AddressSearch

    Private adrList As List(Of GeocodedAddress)

    Public Event AddressSearchClosed()
    Public Event AddressSelected(ByVal adr As GeocodedAddress)

    Public Event RouteStart(ByVal adr As GeocodedAddress)
    Public Event RouteFinish(ByVal adr As GeocodedAddress)
    Public Event ClearRoute()

    Public WithEvents ors As New OpenRouteService

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Visible = False
        RaiseEvent AddressSearchClosed()
    End Sub

    Private Delegate Sub updateControlDelegate(al As AddressList)
    Private Sub updateControl(al As AddressList)
        ' Service events can arrive off the UI thread. BeginInvoke reposts this call to the UI
        ' thread without waiting, so controls are only touched there.
        If Me.InvokeRequired Then
            Dim d As New updateControlDelegate(AddressOf updateControl)
            Me.BeginInvoke(d, New Object() {al})
        Else
            lstResults.Items.Clear()

            ' adrList and lstResults are filled in the same order, so a list index picks the same
            ' entry in adrList. Replace both together.
            adrList = al.Addresses

            Dim i As Integer
            Dim locName As String = ""
            For i = 0 To adrList.Count - 1
                lstResults.Items.Add(adrList.Item(i).ToString)
            Next i
            lblMessage.Text = "Matches found: " & adrList.Count.ToString
        End If
    End Sub

    Private Delegate Sub showMessageDelegate(str As String)
    Private Sub showMessage(str As String)
        If Me.InvokeRequired Then
            Dim d As New showMessageDelegate(AddressOf showMessage)
            Me.BeginInvoke(d, New Object() {str})
        Else
            lblMessage.Text = str
        End If
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' An empty box clears the message and never calls the service.
        If TextBox1.Text = "" Then
            lblMessage.Text = ""
            Exit Sub
        End If
        ors.getLocation(TextBox1.Text)
        lblMessage.Text = "Searching..."
        ' Repaint now so "Searching..." shows while the request runs.
        Me.Refresh()

    End Sub

    Private Sub ors_emptyAddress() Handles ors.emptyAddress
        showMessage("Address field empty.")
    End Sub

    Private Sub ors_errorAddress() Handles ors.errorAddress
        showMessage("Sorry, an error occured.")
    End Sub

    Private Sub ors_gotLocations(al As ZenvoRo.AddressList) Handles ors.gotLocations
        updateControl(al)
    End Sub

    Private Sub lstResults_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstResults.SelectedIndexChanged
        ' SelectedIndex is -1 with no selection. This also keeps adrList untouched before the
        ' first results arrive.
        If lstResults.SelectedIndex >= 0 Then
            RaiseEvent AddressSelected(adrList(lstResults.SelectedIndex))
        End If
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        ' The soft keyboard is shown only while the address box has focus.
        InputPanel1.Enabled = True
    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        InputPanel1.Enabled = False
    End Sub

    Private Sub mnuStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStart.Click
        If lstResults.SelectedIndex >= 0 Then
            RaiseEvent RouteStart(adrList.Item(lstResults.SelectedIndex))
        End If
    End Sub

    Private Sub mnuFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFinish.Click
        If lstResults.SelectedIndex >= 0 Then
            RaiseEvent RouteFinish(adrList.Item(lstResults.SelectedIndex))
        End If

    End Sub

    Private Sub mnuClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClear.Click
        ' Clearing the route also hides the panel, unlike setting a start or finish.
        Me.Visible = False
        RaiseEvent ClearRoute()
    End Sub
End Class
