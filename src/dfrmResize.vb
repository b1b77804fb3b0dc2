' Dialog that resizes the editor's shared map and shifts its contents by an origin offset. On load
' it fills the fields from frmEditor.mMap. OK runs ValidateEntries and then CreateMap, and closes
' with DialogResult.OK only when both succeed; otherwise the dialog stays open with the errors in
' lblMessages. CreateMap writes into frmEditor.mMap and frmEditor.mHex directly, so the editor
' sees the result through that shared state rather than through a return value.
Partial Public Class dfrmResize

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' CreateMap converts the text with no range checks of its own, so it must run only after
        ' ValidateEntries has passed.
        If ValidateEntries() Then
            If CreateMap() Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                lblMessages.Text = "Create Map Failed!!!"
            End If
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dfrmResize_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtColumns.Text = frmEditor.mMap.Cols
        txtRows.Text = frmEditor.mMap.Rows
        ' An origin of 0,0 with the current size makes OK rebuild the map with every hex in its
        ' old place.
        txtOrgCol.Text = 0
        txtOrgRow.Text = 0

    End Sub
    Private Function ValidateEntries() As Boolean
        Try
            ' Set first so that the Catch path, which assigns nothing, returns False.
            ValidateEntries = False
            Dim isValid As Boolean = True
            Dim sEntry As String
            Dim OrgCol As Integer
            Dim OrgRow As Integer
            Dim intValue As Int32
            Dim errString As String

            errString = ""

            sEntry = txtColumns.Text
            ' The colour is reset before each check so that a field fixed since the last try loses
            ' its red. Errors are collected rather than returned early, so every bad field is
            ' reported at once.
            txtColumns.ForeColor = Color.Black
            If IsNumeric(sEntry) Then
                intValue = Convert.ToInt32(sEntry)
                If intValue < 1 Or intValue > 10000 Then
                    errString &= "Resize Column entry is out of range, please re-enter." & vbCrLf
                    txtColumns.ForeColor = Color.Red
                    isValid = False
                End If

            Else
                errString &= "Resize Column entry is not numeric." & vbCrLf
                txtColumns.ForeColor = Color.Red
                isValid = False
            End If

            sEntry = txtRows.Text
            txtRows.ForeColor = Color.Black
            If IsNumeric(sEntry) Then
                intValue = Convert.ToInt32(sEntry)
                If intValue < 1 Or intValue > 10000 Then
                    errString &= "Resize Row entry is out of range, please re-enter." & vbCrLf
                    txtRows.ForeColor = Color.Red
                    isValid = False
                End If

            Else
                errString &= "Resize Row entry is not numeric." & vbCrLf
                txtRows.ForeColor = Color.Red
                isValid = False
            End If

            sEntry = txtOrgCol.Text
            txtOrgCol.ForeColor = Color.Black
            If IsNumeric(sEntry) Then
                OrgCol = Convert.ToInt32(sEntry)
                ' The origin may be negative: -2 moves every old column two places left, so old
                ' columns 0 and 1 are dropped.
                If OrgCol < -1000 Or OrgCol > 1000 Then
                    errString &= "Origin Column entry is out of range, please re-enter." & vbCrLf
                    txtOrgCol.ForeColor = Color.Red
                    isValid = False
                End If

            Else
                errString &= "Origin Column entry is not numeric." & vbCrLf
                txtOrgCol.ForeColor = Color.Red
                isValid = False
            End If

            sEntry = txtOrgRow.Text
            txtOrgRow.ForeColor = Color.Black
            If IsNumeric(sEntry) Then
                OrgRow = Convert.ToInt32(sEntry)
                If OrgRow < -1000 Or OrgRow > 1000 Then
                    errString &= "Origin Row entry is out of range, please re-enter." & vbCrLf
                    txtOrgRow.ForeColor = Color.Red
                    isValid = False
                End If

            Else
                errString &= "Origin Row entry is not numeric." & vbCrLf
                txtOrgRow.ForeColor = Color.Red
                isValid = False
            End If

            ' An empty errString clears earlier messages once all four fields pass.
            lblMessages.Text = errString
            ValidateEntries = isValid
        Catch ex As Exception
            MsgBox("Resize Validation Failed: " & ex.Message, , "dfrmResize")
        End Try
    End Function

    ''' <summary>
    ''' Builds the map at the new size and puts each old hex (c, r) at (c + origin column, r +
    ''' origin row). Old hexes that fall outside are dropped and the new ones stay empty; the
    ''' header values are kept. Any exception is shown in a message box and returns False.
    ''' </summary>
    Private Function CreateMap() As Boolean
        Dim mColumns As Integer, mRows As Integer, mOrgCol As Integer, mOrgRow As Integer
        Dim mOldCols As Integer, mOldRows As Integer, i As Integer, j As Integer
        Dim mOldHex(,) As frmEditor.Hexes

        CreateMap = False

        Try
            mColumns = Convert.ToInt32(txtColumns.Text)
            mRows = Convert.ToInt32(txtRows.Text)
            mOrgCol = Convert.ToInt32(txtOrgCol.Text)
            mOrgRow = Convert.ToInt32(txtOrgRow.Text)

            ' The old array and size are captured before RedimMap, so the copy loop reads the
            ' hexes as they were before the resize.
            mOldHex = frmEditor.mHex
            mOldCols = frmEditor.mMap.Cols
            mOldRows = frmEditor.mMap.Rows
            frmEditor.mMap.RedimMap(mColumns, mRows)
            For i = 0 To mOldCols - 1
                For j = 0 To mOldRows - 1
                    ' Example: old map 10x8, new map 12x8, origin (2,-1). Old (9,3) lands at
                    ' (11,2) and is kept. Old (4,0) would land at row -1 and is skipped.
                    If i + mOrgCol >= 0 And i + mOrgCol < mColumns And j + mOrgRow >= 0 And j + mOrgRow < mRows Then
                        frmEditor.mHex(i + mOrgCol, j + mOrgRow) = mOldHex(i, j)
                    End If
                Next
            Next
            ' Set only after the copy loop finishes; an exception before this point skips it and
            ' returns False.
            frmEditor.mMap.ValidMap = True
            CreateMap = True

        Catch ex As Exception
            MsgBox("Failed: " & ex.Message, MsgBoxStyle.Exclamation, "Resize Map Error")
        End Try

    End Function

End Class
