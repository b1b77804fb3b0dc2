''' <summary>
''' Dialog that moves the editor's view to a column and row typed by the user. OK runs
''' ValidateEntries and then GoToLocation, and closes with DialogResult.OK only when both succeed;
''' otherwise the dialog stays open with messages in lblMessages. Entries must be whole numbers from
''' 0 to Cols - 1 and from 0 to Rows - 1, and the labels set on load show those bounds. GoToLocation
''' clears frmEditor.mMap.ValidMap while it moves the scroll bars and sets the selected cell, and
''' sets it again only on success.
''' </summary>
Public Class dfrmGoTo

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' When validation fails, ValidateEntries has already filled lblMessages, so nothing more
        ' is shown here.
        If ValidateEntries() = True Then
            If GoToLocation() = True Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                Me.lblMessages.Text = "Go To Failed!!!"
            End If
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Function GoToLocation() As Boolean
        GoToLocation = False
        Try
            ' If a conversion or scroll assignment throws, ValidMap stays False because the line
            ' that sets it back is skipped.
            frmEditor.mMap.ValidMap = False

            With frmEditor
                Dim lGoCol As Integer = Convert.ToInt32(Me.txtColumn.Text)
                Dim lGoRow As Integer = Convert.ToInt32(Me.txtRow.Text)

                ' Each scroll value is clamped to its bar's range, since a ScrollBar throws for a
                ' Value outside Minimum to Maximum; row 50 with a maximum of 39 scrolls to 39.
                If lGoRow < .vsBar.Minimum Then
                    .vsBar.Value = .vsBar.Minimum
                ElseIf lGoRow > .vsBar.Maximum Then
                    .vsBar.Value = .vsBar.Maximum
                Else
                    .vsBar.Value = lGoRow
                End If

                If lGoCol < .hsBar.Minimum Then
                    .hsBar.Value = .hsBar.Minimum
                ElseIf lGoCol > .hsBar.Maximum Then
                    .hsBar.Value = .hsBar.Maximum
                Else
                    .hsBar.Value = lGoCol
                End If

                ' The selection takes the typed values, not the clamped scroll values.
                frmEditor.mMap.SelectedColumn = lGoCol
                frmEditor.mMap.SelectedRow = lGoRow

                frmEditor.mMap.ValidMap = True
                GoToLocation = True
            End With

        Catch oErr As Exception
            MsgBox("Go To Validation Failed: " & oErr.Message, MsgBoxStyle.OkOnly, "dfrmGoTo")
        End Try

    End Function

    Private Function ValidateEntries() As Boolean
        Try
            ' Set to False first so an exception returns False and the dialog stays open.
            ValidateEntries = False
            Dim bValid As Boolean = True
            Dim lConvert As Integer
            Dim sMessages As String = "", sEntry As String

            Me.lblMessages.Text = ""

            'Column
            sEntry = Me.txtColumn.Text
            Me.txtColumn.ForeColor = Color.Black
            If IsNumeric(sEntry) = True Then
                lConvert = Convert.ToInt32(sEntry)
                ' Accepted range is 0 to Cols - 1, e.g. Cols = 40 allows 0 to 39.
                If (lConvert < 0) Or (lConvert >= frmEditor.mMap.Cols) Then
                    sMessages = sMessages & "Column entry is out of range, please re-enter." & vbNewLine
                    Me.txtColumn.ForeColor = Color.Red
                    bValid = False
                End If
            Else
                sMessages = sMessages & "Column entry is not numeric." & vbNewLine
                Me.txtColumn.ForeColor = Color.Red
                bValid = False
            End If

            'Row
            sEntry = Me.txtRow.Text
            Me.txtRow.ForeColor = Color.Black
            If IsNumeric(sEntry) = True Then
                lConvert = Convert.ToInt32(sEntry)
                ' Same rule as for the column: 0 to Rows - 1.
                If (lConvert < 0) Or (lConvert >= frmEditor.mMap.Rows) Then
                    sMessages = sMessages & "Row entry is out of range, please re-enter." & vbNewLine
                    Me.txtRow.ForeColor = Color.Red
                    bValid = False
                End If
            Else
                sMessages = sMessages & "Row entry is not numeric." & vbNewLine
                Me.txtRow.ForeColor = Color.Red
                bValid = False
            End If

            Me.lblMessages.Text = sMessages

            ValidateEntries = bValid

        Catch oErr As Exception
            MsgBox("Go To Validation Failed: " & oErr.Message, MsgBoxStyle.OkOnly, "dfrmGoTo")
        End Try
    End Function

    Private Sub dfrmGoTo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Labels show the exclusive upper bound; for example, 40 columns shows "Column(<40):".
        lblColumn.Text = "Column(<" & frmEditor.mMap.Cols.ToString & "):"
        lblRow.Text = "Row(<" & frmEditor.mMap.Rows.ToString & "):"
    End Sub
End Class
