' Declares the designer-generated part of a Windows Forms form that holds VISA COM resource
' managers, FormattedIO488 instrument sessions and a public Incoming string.
Imports System.Windows.Forms
Imports Ivi.Visa.Interop
Imports System.Threading
Imports System.IO.Directory
Imports System.ComponentModel
Imports System
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PRIRALOR3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A FormattedIO488 can only read or write after an opened VISA session is assigned to its IO
    ''' property.
    ''' </summary>
    Private ioMgr As ResourceManager
    Private Equip1 As FormattedIO488
    Private Equip2 As FormattedIO488
    Private ioPower As ResourceManager
    Private Power As FormattedIO488
    Private iopotencial As ResourceManager
    Private potencial As FormattedIO488
    Public Incoming As String

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
