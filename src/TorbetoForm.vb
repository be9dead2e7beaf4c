' Partial Windows Forms class that holds designer controls with field state for a processing
' thread, a Class_PDFProc instance, a stop flag, file and folder paths, and start and finish time
' strings.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TorbetoForm
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Calling Dispose with disposing False skips the managed container, and components
            ' stays Nothing when the form has no container-owned components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block runs base form disposal even if the container's Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents editFileExtRN1 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents cbPageTuner As System.Windows.Forms.CheckBox
    Friend WithEvents cbBGAlign1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnPacking1 As System.Windows.Forms.Button

    ''' <summary>
    ''' This stays Nothing until a thread is assigned.
    ''' </summary>
    Dim _tProc1 As Threading.Thread = Nothing
    Dim _proc1 As New Class_PDFProc
    Dim _bStopProc As Boolean = False
    Dim _logoString As String = " - PAGEVIEW.EXAMPLE"
    Dim _pdfFile As String = ""
    Dim _outputDir As String = ""
    Dim _xmlFile As String = ""
    Dim _appPath As String = ""
    Dim _zineType As Integer = 1
    Dim _zineTitle As String
    Dim _startTime As String
    Dim _finishedTime As String
    Dim _iTempVal As Integer

    ''' <summary>
    ''' InitializeComponent runs first so the controls exist before any later code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
