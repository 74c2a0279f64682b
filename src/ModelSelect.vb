''' <summary>
''' Lets the user pick which simulation model's discharge file to load, builds that file's path from
''' the main form's folder and load name, and passes it to the main form's import routine. On load,
''' each model option is enabled only when the main form's matching flag is set. Closing this form
''' or pressing Back closes the result windows and returns to the main form's map.
''' </summary>
Public Class ModelSelect
    Public textfilename As String
    Public textfilepathsim As String

    Private Sub ModelSelect_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        modifiedFlow.Close()
        Displayflow.Close()
        Lateral_FDc.Close()
        NodataMessage.Close()

        Mainform.Show()
        Mainform.ToolStripStatusLabelMain.Text = "Zoom on the area or click on a point to extract flow data for analysis. Progressive zooming will show rivers, basin boundaries and data stations (red)."
    End Sub

    Private Sub ModelSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.CenterToScreen()
        Me.ResizeRedraw = True

        NodataMessage.Close()

        If Mainform.SWAT = True Then
            Me.RadioButtonSWAT.Enabled = True
        Else
            Me.RadioButtonSWAT.Enabled = False
        End If

        If Mainform.WEAP = True Then
            Me.RadioButtonWEAP.Enabled = True
        Else
            Me.RadioButtonWEAP.Enabled = False
        End If
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click

        '' load discharge files from the simulated data
        If Me.RadioButtonSWAT.Checked = True Then
            ' load discharge file from SWAT simulated data
            Me.textfilename = "SWAT_" & Mainform.loadFilename & ".txt"

        ElseIf Me.RadioButtonWEAP.Checked = True Then
            ' load discharge file from WEAP simulated data
            Me.textfilename = "WEAP_" & Mainform.loadFilename & ".txt"

        Else
            ' If neither model is checked, the user is warned and nothing is imported.
            MsgBox("Please select a model to read data from", MsgBoxStyle.Critical, "SELECT MODEL")
            Exit Sub
        End If

        ' For example, with SWAT checked, the path is the main form's path plus "\GangaDat\SWAT_"
        ' plus the load name plus ".txt".
        Me.textfilepathsim = Mainform.path & "\GangaDat\" & textfilename

        Mainform.Import_Data(Me.textfilepathsim)
    End Sub

    Private Sub ButtonBack_Click(sender As Object, e As EventArgs) Handles ButtonBack.Click
        ' Closing raises FormClosed, which already closes these windows and shows the main form;
        ' this handler also resets the map cursor.
        Me.Close()

        NodataMessage.Close()
        Displayflow.Close()
        Lateral_FDc.Close()
        modifiedFlow.Close()

        Mainform.Show()
        Mainform.AxMap_mainform.MapCursor = MapWinGIS.tkCursor.crsrMapDefault
        Mainform.ToolStripStatusLabelMain.Text = "Zoom on the area or click on a point to extract flow data for analysis. Progressive zooming will show rivers, basin boundaries and data stations (red)."

    End Sub

End Class
