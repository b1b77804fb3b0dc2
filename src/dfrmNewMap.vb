''' <summary>
''' A dialog that collects the size, heights, north orientation and default terrain for a new map,
''' then rebuilds the shared map held on frmEditor. Pressing OK runs ValidateEntries first;
''' CreateMap runs only if validation passes. CreateMap does not receive the validated values. It
''' reads the same text boxes and radio buttons again, so the two functions must map the buttons to
''' the same numbers. The dialog closes with DialogResult.OK only after the map has been rebuilt, so
''' the caller can use that result to tell whether frmEditor's map was replaced.
''' </summary>
Public Class dfrmNewMap

    ''' <summary>
    ''' If validation fails, the dialog stays open and shows the messages from ValidateEntries. If
    ''' creation fails, those messages are overwritten with the failure text and the dialog also
    ''' stays open.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        If ValidateEntries() = True Then    'All entered values OK
            If CreateMap() = True Then      'Create new Map
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                lblMessages.Text = "Create Map Failed!!!"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancel never reaches CreateMap, so frmEditor's map is left as it was.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every field is checked even after one fails, so all problems are reported together. Each
    ''' control's colour is reset to black before its check, which clears the red left by an earlier
    ''' failed attempt from fields that are now correct.
    ''' </summary>
    Private Function ValidateEntries() As Boolean

        Dim mOrientation As Integer
        Dim mBase_Height As Integer, mLevel_Height As Integer, i As Integer, myString As String
        Dim mDefaultTerrain As Integer

        ValidateEntries = False            'Initialize as False
        Dim myReturn As Boolean = True        'Set good until we find a bad one
        Dim myMessages As String = ""      'Set messages to none

        'Verify Columns
        myString = txtColumns.Text
        txtColumns.ForeColor = System.Drawing.Color.Black
        ' For example, "abc" fails TryParse and gives the not-numeric message, "0" parses but
        ' falls outside 1 to 10000, and "250" passes.
        If Integer.TryParse(myString, i) = True Then
            If i < 1 Or i > 10000 Then                  'Column Entry out of range
                myMessages = myMessages + "Column entry is out of range, please re-enter." + vbNewLine
                txtColumns.ForeColor = System.Drawing.Color.Red
                myReturn = False                        'Set Bad
            End If
        Else
            myMessages = myMessages + "Column entry is not numeric." + vbNewLine
            txtColumns.ForeColor = System.Drawing.Color.Red
            myReturn = False                            'Set Bad
        End If

        'Verify Rows
        myString = txtRows.Text
        txtRows.ForeColor = System.Drawing.Color.Black
        If Integer.TryParse(myString, i) = True Then
            If i < 1 Or i > 10000 Then                  'Row Entry out of range
                myMessages = myMessages + "Row entry is out of range, please re-enter." + vbNewLine
                txtRows.ForeColor = System.Drawing.Color.Red
                myReturn = False                        'Set Bad
            End If
        Else
            myMessages = myMessages + "Row entry is not numeric." + vbNewLine
            txtRows.ForeColor = System.Drawing.Color.Red
            myReturn = False                            'Set Bad
        End If

        'Verify Base Height
        myString = txtBaseHeight.Text
        txtBaseHeight.ForeColor = System.Drawing.Color.Black
        If Integer.TryParse(myString, mBase_Height) = True Then
            ' Unlike columns and rows, zero is accepted here, giving a range of 0 to 10000.
            If mBase_Height < 0 Or mBase_Height > 10000 Then                  'Base Height Entry out of range
                myMessages = myMessages + "Base Height entry is out of range, please re-enter." + vbNewLine
                txtBaseHeight.ForeColor = System.Drawing.Color.Red
                myReturn = False                        'Set Bad
            End If
        Else
            myMessages = myMessages + "Base Height entry is not numeric." + vbNewLine
            txtBaseHeight.ForeColor = System.Drawing.Color.Red
            myReturn = False                            'Set Bad
        End If

        'Verify Level Height
        myString = txtLevelHeight.Text
        txtLevelHeight.ForeColor = System.Drawing.Color.Black
        If Integer.TryParse(myString, mLevel_Height) = True Then
            ' Level height has a smaller range, 0 to 1000.
            If mLevel_Height < 0 Or mLevel_Height > 1000 Then                   'Level Height Entry out of range
                myMessages = myMessages + "Level Height entry is out of range, please re-enter." + vbNewLine
                txtLevelHeight.ForeColor = System.Drawing.Color.Red
                myReturn = False                        'Set Bad
            End If
        Else
            myMessages = myMessages + "Level Height entry is not numeric." + vbNewLine
            txtLevelHeight.ForeColor = System.Drawing.Color.Red
            myReturn = False                            'Set Bad
        End If

        'Verify Orientation
        gbOrientation.ForeColor = System.Drawing.Color.Black
        ' The first checked button wins, and rb1 to rb8 map to 0 to 7. The GoTo skips the
        ' remaining buttons and the error block, so the error is reached only when no button is
        ' checked.
        If rb1.Checked = True Then mOrientation = 0 : GoTo group2Good
        If rb2.Checked = True Then mOrientation = 1 : GoTo group2Good
        If rb3.Checked = True Then mOrientation = 2 : GoTo group2Good
        If rb4.Checked = True Then mOrientation = 3 : GoTo group2Good
        If rb5.Checked = True Then mOrientation = 4 : GoTo group2Good
        If rb6.Checked = True Then mOrientation = 5 : GoTo group2Good
        If rb7.Checked = True Then mOrientation = 6 : GoTo group2Good
        If rb8.Checked = True Then mOrientation = 7 : GoTo group2Good

        myReturn = False
        myMessages = myMessages + "Orientation for North not selected, please correct." + vbNewLine
        gbOrientation.ForeColor = System.Drawing.Color.Red
group2Good:

        'Verify Terrain
        gbTerrain.ForeColor = System.Drawing.Color.Black
        ' Blocking, Clear, Field and Forest map to 9, 1, 4 and 2. CreateMap repeats this table
        ' when it writes iTerrain, so the two tables must stay identical.
        If rbBlocking.Checked = True Then mDefaultTerrain = 9 : GoTo group3Good
        If rbClear.Checked = True Then mDefaultTerrain = 1 : GoTo group3Good
        If rbField.Checked = True Then mDefaultTerrain = 4 : GoTo group3Good
        If rbForest.Checked = True Then mDefaultTerrain = 2 : GoTo group3Good

        myReturn = False
        myMessages = myMessages + "Invalid Terrain selected, please correct." + vbNewLine
        gbTerrain.ForeColor = System.Drawing.Color.Red
group3Good:

        ' The label is always replaced, and it ends up empty when every check passed.
        lblMessages.Text = myMessages
        ValidateEntries = myReturn
        Return ValidateEntries

    End Function

    ''' <summary>
    ''' Convert.ToInt32 throws on text it cannot parse, and the Catch below handles that. Normally
    ''' ValidateEntries has already ruled such text out.
    ''' </summary>
    Private Function CreateMap() As Boolean

        Dim mColumns As Integer, mRows As Integer, mOrientation As Integer
        Dim mBase_Height As Integer, mLevel_Height As Integer, i As Integer, j As Integer
        Dim mDefaultTerrain As Integer

        CreateMap = False

        Try
            mColumns = Convert.ToInt32(txtColumns.Text)
            mRows = Convert.ToInt32(txtRows.Text)
            mBase_Height = Convert.ToInt32(txtBaseHeight.Text)
            mLevel_Height = Convert.ToInt32(txtLevelHeight.Text)
            mOrientation = 0
            If rb1.Checked = True Then mOrientation = 0 : GoTo orientOK
            If rb2.Checked = True Then mOrientation = 1 : GoTo orientOK
            If rb3.Checked = True Then mOrientation = 2 : GoTo orientOK
            If rb4.Checked = True Then mOrientation = 3 : GoTo orientOK
            If rb5.Checked = True Then mOrientation = 4 : GoTo orientOK
            If rb6.Checked = True Then mOrientation = 5 : GoTo orientOK
            If rb7.Checked = True Then mOrientation = 6 : GoTo orientOK
            If rb8.Checked = True Then mOrientation = 7 : GoTo orientOK
            ' If no orientation is checked, the function returns False before the map is touched;
            ' this is not treated as an exception.
            Exit Function
orientOK:
            If rbBlocking.Checked = True Then mDefaultTerrain = 9 : GoTo terrainOK
            If rbClear.Checked = True Then mDefaultTerrain = 1 : GoTo terrainOK
            If rbField.Checked = True Then mDefaultTerrain = 4 : GoTo terrainOK
            If rbForest.Checked = True Then mDefaultTerrain = 2 : GoTo terrainOK
            Exit Function
terrainOK:

            'Move to global vars
            frmEditor.mMap.BaseHeight = mBase_Height
            frmEditor.mMap.LevelHeight = mLevel_Height
            frmEditor.mMap.Orientation = mOrientation
            'Reset Map
            frmEditor.mMap.RedimMap(mColumns, mRows)
            frmEditor.mMap.InitializeWayCrossRef()
            'Clear All Hex Terrain
            For i = 0 To mColumns - 1
                For j = 0 To mRows - 1
                    frmEditor.mHex(i, j).iTerrain = mDefaultTerrain
                Next
            Next
            ' ValidMap is set only after every cell has been filled. If an exception occurs
            ' earlier, the steps already done are not undone and ValidMap is not set here.
            frmEditor.mMap.ValidMap = True
            CreateMap = True

        Catch ex As Exception
            ' The error is shown in a message box while CreateMap stays False. The OK handler then
            ' shows its failure text and keeps the dialog open.
            MsgBox("Failed: " & ex.Message, MsgBoxStyle.Exclamation, "Create New Map Error")
        End Try

    End Function

End Class
