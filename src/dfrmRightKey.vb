''' <summary>
''' Dialog where the user picks the terrain and height that frmEditor applies on right-click
''' formatting. Load fills the terrain list with None followed by nine terrain names and selects
''' None. OK, once the entry check passes, writes the height (Convert.ToInt32 rounds ties to even)
''' and the terrain's list index into frmEditor, then closes with OK; Cancel writes nothing. Terrain
''' travels as its list position, so None is 0 and Blocking is 9, and reordering the Add calls
''' changes those codes.
''' </summary>
Public Class dfrmRightKey

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If ValidateEntries() Then
            SetRightKey()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dfrmRightKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblMessage.Text = "You can select either Terrain or Height or both for auto formating with right key click."
        ' Terrain Box
        lbTerrain.Items.Clear()
        lbTerrain.Items.Add("None")
        lbTerrain.Items.Add("Clear")
        lbTerrain.Items.Add("Forest")
        lbTerrain.Items.Add("Orchard")
        lbTerrain.Items.Add("Field")
        lbTerrain.Items.Add("Rough")
        lbTerrain.Items.Add("Town")
        lbTerrain.Items.Add("Swamp")
        lbTerrain.Items.Add("Water")
        lbTerrain.Items.Add("Blocking")
        lbTerrain.SelectedIndex = 0
    End Sub

    Private Function ValidateEntries() As Boolean
        Return True
    End Function

    Private Function SetRightKey() As Boolean
        frmEditor.RightClickHeight = Convert.ToInt32(Me.nudHeight.Value)
        frmEditor.RightClickTerrain = Me.lbTerrain.SelectedIndex
    End Function
End Class
