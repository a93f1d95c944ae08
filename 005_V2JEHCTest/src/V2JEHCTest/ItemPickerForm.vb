Namespace V2JEHCTest
''' <summary>
''' Small dialog that lists the given names and lets the user pick one. ShowDialog returns OK when
''' a name was chosen (OK button, Enter or a double click), and Selection then holds it.
''' </summary>
Public Class ItemPickerForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ItemList As New ListBox
    Friend WithEvents OkButton As New Button
    Friend WithEvents CancelButton1 As New Button

    Public Sub New(ByVal items() As String)
        Me.Text = "ファイルの選択"
        Me.ClientSize = New System.Drawing.Size(320, 300)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        ItemList.SetBounds(8, 8, 304, 248)
        ItemList.Items.AddRange(items)
        OkButton.SetBounds(156, 264, 75, 26)
        OkButton.Text = "OK"
        CancelButton1.SetBounds(237, 264, 75, 26)
        CancelButton1.Text = "キャンセル"
        CancelButton1.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {ItemList, OkButton, CancelButton1})
        Me.AcceptButton = OkButton
        Me.CancelButton = CancelButton1
        If ItemList.Items.Count > 0 Then ItemList.SelectedIndex = 0
    End Sub

    ''' <summary>The chosen name, or an empty string when none is selected.</summary>
    Public ReadOnly Property Selection() As String
        Get
            If ItemList.SelectedItem Is Nothing Then Return ""
            Return ItemList.SelectedItem.ToString()
        End Get
    End Property

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click, ItemList.DoubleClick
        If ItemList.SelectedItem IsNot Nothing Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
End Class
End Namespace
