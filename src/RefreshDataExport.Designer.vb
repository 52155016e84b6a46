<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RefreshDataExport
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BP_Exit As System.Windows.Forms.Button
    Friend WithEvents BP_Export As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialogConfig As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SDT_Name As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RWwHexaLabel As System.Windows.Forms.Label
    Friend WithEvents RWrHexaLabel As System.Windows.Forms.Label
    Friend WithEvents RyHexaLabel As System.Windows.Forms.Label
    Friend WithEvents RxHexaLabel As System.Windows.Forms.Label
    Friend WithEvents RWwDeviceType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RWrDeviceType As System.Windows.Forms.ComboBox
    Friend WithEvents RyDeviceType As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RWwStartAddress As System.Windows.Forms.TextBox
    Friend WithEvents RWrStartAddress As System.Windows.Forms.TextBox
    Friend WithEvents RyStartAddress As System.Windows.Forms.TextBox
    Friend WithEvents RxStartAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RxDeviceType As System.Windows.Forms.ComboBox
    Friend WithEvents Global_Label_Groupe_Name As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Global_Label_Name As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents FX5Calculation As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog_Devices As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ExportDeviceList_PDF As System.Windows.Forms.CheckBox
    Friend WithEvents VariableLineNumber_Text As TextBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents VariableLineNumber_label As Label
    Friend WithEvents RX_StartAdress As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents RWr_StartAdress As TextBox
    Friend WithEvents RY_StartAdress As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents RWw_StartAdress As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents BP_CopyPast As Button
End Class
