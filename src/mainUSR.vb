' A partial Windows Forms class that declares this form's menu items, panels and text controls, a
' serial port created with the form, and fields for device settings, delays and buffers. The
' constructor builds the controls, and Dispose releases the component container before the base
' form cleans up.
Imports Microsoft.VisualBasic.CompilerServices
Imports System.IO.Ports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mainUSR
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DownloadStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SUReraseStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelAdvanced As System.Windows.Forms.Panel
    Friend WithEvents ZuluToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadWritePanel As System.Windows.Forms.Panel
    Friend WithEvents SURoutputText As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuItemSetFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HSDownloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UploadXTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SRdownloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause receive this port's events.
    ''' </summary>
    Private WithEvents serialPort As System.IO.Ports.SerialPort = New System.IO.Ports.SerialPort()

    Private port_list() As Byte
    Private instring As String
    Private firsttworecords As Short
    Private SURid, SURstatus As String
    Private DebugOff As String = ""
    Private ESCdelay As Short = 500
    Private ChrDelay As Short = 200
    Private SURversion As Short
    ''' <summary>
    ''' VB array bounds are upper indexes, so this holds 16 entries, 0 to 15.
    ''' </summary>
    Private Freq(15) As Short
    Private SURp_r, SURchannels, SURpimin, SURpimax, SURagcc, SURlowg, SURgain, SURflags, SURscDelay, SURchDelay, SURfilter As Short
    Private SURrcfq, SURrctm, SURlife As Short
    Private comsel As Short = -1
    ''' <summary>
    ''' These seven offsets are variables, not constants, so each can be reassigned at run time.
    ''' </summary>
    Private EE_PIMIN As Byte = 42
    Private EE_PIMAX As Byte = 43
    Private EE_GAIN As Byte = 47
    Private EE_FLAGS As Byte = 40
    Private EE_DELAYS As Byte = 33
    Private EE_FILTER As Byte = 45
    Private EE_CHANNELS As Byte = 37
    ''' <summary>
    ''' 1001 characters, indexes 0 to 1000.
    ''' </summary>
    Private readbuffer(1000) As Char
    Private rcount As Integer
    Private inbyte As Byte
    ''' <summary>
    ''' 257 entries, indexes 0 to 256.
    ''' </summary>
    Private EEimage(256) As Short
    Private PCdatetime As DateTime
    Private rcVersion As Boolean = False
    Private oldEEmap As Boolean = True

    Public StudyPath As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' Managed parts are released only on an explicit Dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
