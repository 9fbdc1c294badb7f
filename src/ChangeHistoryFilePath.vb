''' <summary>
''' Lets the user pick a drive letter and a folder, builds the values and settings file paths from
''' them, and stores both on Linefollower. Loading fills the drive list, and saving needs a chosen
''' drive.
''' </summary>
Public Class ChangeHistoryFilePath
    Private Sub ChangeHistoryFilePath_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' All 26 letters are listed whether or not such a drive exists.
        cbxDrives.Items.Add("A:\")
        cbxDrives.Items.Add("B:\")
        cbxDrives.Items.Add("C:\")
        cbxDrives.Items.Add("D:\")
        cbxDrives.Items.Add("E:\")
        cbxDrives.Items.Add("F:\")
        cbxDrives.Items.Add("G:\")
        cbxDrives.Items.Add("H:\")
        cbxDrives.Items.Add("I:\")
        cbxDrives.Items.Add("J:\")
        cbxDrives.Items.Add("K:\")
        cbxDrives.Items.Add("L:\")
        cbxDrives.Items.Add("M:\")
        cbxDrives.Items.Add("N:\")
        cbxDrives.Items.Add("O:\")
        cbxDrives.Items.Add("P:\")
        cbxDrives.Items.Add("Q:\")
        cbxDrives.Items.Add("R:\")
        cbxDrives.Items.Add("S:\")
        cbxDrives.Items.Add("T:\")
        cbxDrives.Items.Add("U:\")
        cbxDrives.Items.Add("V:\")
        cbxDrives.Items.Add("W:\")
        cbxDrives.Items.Add("X:\")
        cbxDrives.Items.Add("Y:\")
        cbxDrives.Items.Add("Z:\")
    End Sub
    
    Private Sub btnSaveChanges_Click(sender As Object, e As EventArgs) Handles btnSaveChanges.Click
        Dim Map As String
        ' Without a drive, both stored paths stay unchanged.
        If cbxDrives.SelectedItem Is Nothing Then
            MessageBox.Show("No drive is chosen.", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' For example, "C:\" and "Robot" give "C:\Robot", so the values file becomes
        ' "C:\Robot\Values\Values.txt".
        Map = cbxDrives.SelectedItem & tbxMap.Text
        Linefollower.SaveDirectionHistory = Map + "\Values\Values.txt"
        Linefollower.SaveDirectionSettings = Map + "\Settings\Settings.txt"

        lblFileDirection.Text = Map
    End Sub
End Class
