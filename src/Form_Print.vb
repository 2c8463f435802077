' Lists the installed printers and preselects the first; on Print, it sends Form1's AxScviewer1
' output to the chosen printer with the centering and fit-to-paper check box settings, then
' closes.
Imports System.Drawing.Printing

Public Class Form_Print

    Private Sub Form_Print_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sTulostin As String

        For Each sTulostin In PrinterSettings.InstalledPrinters
            ListBox_Tulostin.Items.Add(sTulostin)
        Next

        If ListBox_Tulostin.Items.Count > 0 Then
            ListBox_Tulostin.SelectedIndex = 0
        End If

    End Sub

    Private Sub Button_Print_Click(sender As Object, e As EventArgs) Handles Button_Print.Click
        Dim selectedPrinter As String

        ' With no printer selected, for example when none is installed, nothing is printed and the
        ' form stays open.
        If ListBox_Tulostin.SelectedItem Is Nothing Then Exit Sub

        selectedPrinter = ListBox_Tulostin.SelectedItem.ToString

        Form1.AxScviewer1.UseDefaultPrinter = False
        Form1.AxScviewer1.SelectPrinter("", selectedPrinter, "")
        Form1.AxScviewer1.PrintCenterOnPaper = CheckBox_CenterPaper.Checked
        Form1.AxScviewer1.PrintFitToPaper = CheckBox_Fit2Page.Checked
        Form1.AxScviewer1.Print()
        Me.Close()
    End Sub
End Class
