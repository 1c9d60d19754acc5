' Partial Windows Forms class that declares the form's controls, its SQL data objects, webcam
' fields and a Canny edge-detection filter. The constructor builds the controls through
' InitializeComponent, and Dispose releases the designer's component container before the base
' form cleans up.
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports AForge.Imaging
Imports AForge.Imaging.Filters

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSieuAm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs if disposing the
        ' component container throws.
        Try
            ' Components are released only on an explicit Dispose(True) call, and only if the
            ' designer created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdXoa1 As System.Windows.Forms.Button
    Friend WithEvents cmdXoa2 As System.Windows.Forms.Button
    Friend WithEvents cmdXoa3 As System.Windows.Forms.Button
    Friend WithEvents cmdXoa4 As System.Windows.Forms.Button
    Friend WithEvents cobMaMau As System.Windows.Forms.ComboBox
    Friend WithEvents cobMaBS As System.Windows.Forms.ComboBox
    Friend WithEvents cobTenMau As System.Windows.Forms.ComboBox
    Friend WithEvents cobTenBS As System.Windows.Forms.ComboBox
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdInMauNgang As System.Windows.Forms.Button
    Friend WithEvents txtGT As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents pHinh As System.Windows.Forms.PictureBox
    Friend WithEvents txtNgayTH As System.Windows.Forms.TextBox
    Friend WithEvents txtSoPhieu As System.Windows.Forms.TextBox
    Friend WithEvents lblSoPhieu As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblNgayTH As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdInMauDung As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents txtChandoan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' These are built by field initializers, which run before the constructor body, so they are
    ''' never Nothing once the form exists.
    ''' </summary>
    Private dt_table As New DataTable
    Private dt_view As New DataView
    Private dt_adapter As New SqlDataAdapter

    ''' <summary>
    ''' moi and sua start as False, and indext starts at 0.
    ''' </summary>
    Private moi As Boolean
    Private sua As Boolean
    Private indext As Integer
    Private tenmau As String

    ''' <summary>
    ''' camera and videoDevices stay Nothing, and no capture device is opened by the code shown
    ''' here.
    ''' </summary>
    Dim camera As VideoCaptureDevice 'webcam


    Private bmp As System.Drawing.Bitmap


    Dim videoDevices As FilterInfoCollection

    ''' <summary>
    ''' A single filter instance is created for each form and keeps its default settings.
    ''' </summary>
    Private filter As New CannyEdgeDetector

    ''' <summary>
    ''' The Char fields start as Chr(0), the Integers as 0, and the Strings as Nothing.
    ''' </summary>
    Dim cap, tc As Char
    Dim sp, id As Integer
    Dim strkey As String
    Dim spcu As String
    Dim ng As String
    Dim t As String
    Dim n As String

    ''' <summary>
    ''' InitializeComponent must run first so the designer's controls exist before any other code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
