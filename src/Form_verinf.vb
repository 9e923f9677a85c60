''' <summary>
''' Fills a version dialog with assembly, runtime and default-printer details when it loads, opens
''' the link label's text when clicked, and closes on OK.
''' </summary>
Public Class Form_verinf

    Private Sub LinkLb1_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLb1.LinkClicked
        LinkLb1.LinkVisited = True
        ' The label's own text is passed to Process.Start, so editing that text changes what gets
        ' opened.
        System.Diagnostics.Process.Start(LinkLb1.Text)
    End Sub
    Private Sub BT_OK_Click(sender As Object, e As EventArgs) Handles BT_OK.Click
        Me.Close()
    End Sub

    Private Sub Form_verinf_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim title As String = My.Application.Info.AssemblyName
        Dim copy As String = My.Application.Info.Copyright
        Dim discription As String = My.Application.Info.Description
        Dim verinfo As String = My.Application.Info.Version.ToString
        ' This is the runtime the assembly was built against; the next line reads the runtime
        ' actually running, and the two can differ.
        Dim clr As String = System.Reflection.Assembly.GetExecutingAssembly().ImageRuntimeVersion
        Dim clrreal As String = System.Runtime.InteropServices.RuntimeEnvironment.GetSystemVersion()
        ' A new PrintDocument's PrinterSettings start on the system default printer, so reading
        ' PrinterName yields that printer's name.
        Dim docprint As New System.Drawing.Printing.PrintDocument
        Dim strPrinterName As String
        strPrinterName = docprint.PrinterSettings.PrinterName
        LB_lst1.Text = title & "  Ver. : " & verinfo & vbCrLf & discription & vbCrLf & copy & vbCrLf & "ビルドCLR : " & clr & vbCrLf & "実　行CLR : " & clrreal & vbCrLf & "通常使うプリンタ : " & strPrinterName
    End Sub
End Class
