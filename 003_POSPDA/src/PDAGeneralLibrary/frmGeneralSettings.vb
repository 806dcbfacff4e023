Imports POSPDA.PDABase

Namespace PDAGeneralLibrary
''' <summary>
''' Shows and saves the general settings that cGetGeneralSettings reads: quick scan, its
''' quantity and the scanner's preamble character code. The section form names its section
''' (for example STOCKTAKE) in its header.
''' </summary>
Public Class frmGeneralSettings

    Private m_ReadWriteSettings As New cReadWriteSettings
    Private m_FormFunctions As New cGeneralFormFunctions

    Public Sub New()
        InitializeComponent()
        Me.SetTitle = "   Settings"
        Dim oSettings As New cGetGeneralSettings
        chkQuickScanEnabled.Checked = oSettings.QuickScanEnabled
        txtQuickScanQty.Text = CStr(oSettings.QuickScanQty)
        txtPreamble.Text = CStr(oSettings.iPreambleCharValue)
    End Sub

    Public Sub New(ByVal pbSectionSettings As Boolean, ByVal psSection As String)
        Me.New()
        If pbSectionSettings Then lblHeader.Text = psSection & " Settings"
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        m_ReadWriteSettings.writeSetting("CONFIG", "QUICKSCANENABLED", IIf(chkQuickScanEnabled.Checked, "TRUE", "FALSE"))
        m_ReadWriteSettings.writeSetting("CONFIG", "QUICKSCANQTY", CStr(cConversion.CIntNull(txtQuickScanQty.Text, 1)))
        m_ReadWriteSettings.writeSetting("CONFIG", "PREAMBLE", CStr(cConversion.CIntNull(txtPreamble.Text, 8)))
        cGeneralFormFunctions.loadDefaultPreamble()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub txtNumber_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtQuickScanQty.KeyPress, txtPreamble.KeyPress
        m_FormFunctions.IntegerOnlyKeyPress(e)
    End Sub

End Class
End Namespace
