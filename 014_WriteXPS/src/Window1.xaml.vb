' Saves the window's rendered visual tree as an XPS file named sample.xps in the current working
' directory when the save button is clicked.
Imports System
Imports System.IO
Imports System.Windows
Imports System.Windows.Automation
Imports System.Windows.Controls
Imports System.Windows.Xps
Imports System.Windows.Xps.Packaging

''' <summary>
''' Interaction logic for Window1.xaml
''' </summary>

Partial Public Class Window1
	Inherits Window

    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub BtnSave_Click(sender As System.Object, e As System.Windows.RoutedEventArgs)
        Dim xpsd As New XpsDocument(Directory.GetCurrentDirectory() & "\sample.xps", FileAccess.Write)
        Dim xpsw As XpsDocumentWriter = XpsDocument.CreateXpsDocumentWriter(xpsd)
        ' Each visual child of the window is passed to the same writer, so the file holds what the
        ' window currently renders.
        For i As Integer = 0 To Me.VisualChildrenCount - 1
            xpsw.Write(Me.GetVisualChild(i))
        Next
        ' Closing the document finishes the package and releases the file; without it sample.xps
        ' may be left incomplete.
        xpsd.Close()
    End Sub
End Class
