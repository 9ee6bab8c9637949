' Keeps the ten input boxes in step with My.Settings: values are loaded when the form opens and
' after a reset, and saved when it closes and before generating. OK saves first because
' CheckInputs reads its values from the settings, not from the boxes. When the checks pass, the
' output of GenerateFDS is passed to LoadFDSandSmokeView. A shared lost-focus handler replaces any
' non-numeric entry with "0".
Imports System.ComponentModel
Public Class frmMain
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadSettings()
    End Sub
    Private Sub LoadSettings()
        txtCellSize.Text = My.Settings.Cell
        txtLength.Text = My.Settings.Length
        txtSlope.Text = My.Settings.Slope
        txtWidth.Text = My.Settings.Width
        txt_Xmax.Text = My.Settings.x_max
        txt_Ymax.Text = My.Settings.y_max
        txt_Zmax.Text = My.Settings.z_max
        txt_Zmin.Text = My.Settings.z_min
        txtHeight.Text = My.Settings.Height
        txtThickness.Text = My.Settings.Thickness
    End Sub
    Private Sub SaveMySettings()
        My.Settings.Cell = txtCellSize.Text
        My.Settings.Length = txtLength.Text
        My.Settings.Slope = txtSlope.Text
        My.Settings.Width = txtWidth.Text
        My.Settings.x_max = txt_Xmax.Text
        My.Settings.y_max = txt_Ymax.Text
        My.Settings.z_max = txt_Zmax.Text
        My.Settings.z_min = txt_Zmin.Text
        My.Settings.Height = txtHeight.Text
        My.Settings.Thickness = txtThickness.Text
    End Sub
    ''' <summary>
    ''' Close buttons also end here through Me.Close, so the entries are saved however the form is
    ''' closed.
    ''' </summary>
    Private Sub frmMain_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        SaveMySettings()
    End Sub
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmd_reset_Click(sender As Object, e As EventArgs) Handles cmd_reset.Click
        ' Reset only restores the stored defaults, so LoadSettings must run next or the boxes
        ' would still show the old values.
        My.Settings.Reset()
        LoadSettings()
    End Sub
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        SaveMySettings() 'Ensure all text boxes are contained in the settings
        If Not CheckInputs() Then Exit Sub 'Inputs are not reasonable, the user needs to try again

        'Generate FDS file
        LoadFDSandSmokeView(GenerateFDS)
    End Sub
    Private Function CheckInputs() As Boolean
        ' This is only a warning; it does not return False, so a slope of 0.5 still lets
        ' generation go ahead.
        If My.Settings.Slope < 1 Then MsgBox("Yikes! The slope is less than 1, this may not work - good luck!", vbOKOnly + vbInformation, Nothing)

        ' The comparison is strict: with Length 100, an x_max of 50 passes and 51 is rejected.
        If My.Settings.x_max > (My.Settings.Length / 2) Then
            MsgBox("The xmax should always be less than half the length.", vbOKOnly + vbInformation)
            Return False
        ElseIf My.Settings.y_max > (My.Settings.Width / 2) Then
            MsgBox("The ymax should always be less than half the width.", vbOKOnly + vbInformation)
            Return False
        ElseIf My.Settings.Thickness < 1 Then
            MsgBox("The thickness should be an integer value greater than 1.", vbOKOnly + vbInformation)
            Return False
        Else
            Return True
        End If

    End Function
    Private Sub TextBoxLostFocus(sender As Object, e As EventArgs) Handles txtSlope.LostFocus, txtLength.LostFocus, txt_Ymax.LostFocus, txt_Zmin.LostFocus, txt_Zmax.LostFocus, txtWidth.LostFocus, txt_Xmax.LostFocus, txtCellSize.LostFocus, txtThickness.LostFocus, txtHeight.LostFocus
        '-----------Summary ------------
        'Anytime any text box has focus lost this method will check the input
        'to ensure its numeric.
        '----End Summary---------------

        Dim txtbox As TextBox = sender
        ' All ten boxes share this handler, so the sender identifies which box lost focus.
        If Not IsNumeric(txtbox.Text) Then txtbox.Text = "0"
    End Sub

    Private Sub Label13_Click(sender As Object, e As EventArgs) Handles Label13.Click

    End Sub

    Private Sub Label15_Click(sender As Object, e As EventArgs) Handles Label15.Click

    End Sub
End Class
