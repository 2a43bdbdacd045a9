' Declares this form's controls and its private state fields; the constructor builds the controls
' and Dispose releases them. Option Compare Text makes string comparisons with =, <, > and Like in
' this file ignore case, so "Conta" and "conta" compare equal. The constructor must run
' InitializeComponent before any control field is used, because each one stays Nothing until then.
Option Compare Text

Imports System.Data.OleDb
Imports Microsoft.Win32
Imports Microsoft.Reporting.WinForms

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is declared WithEvents, so Handles clauses bind to whatever instance the
    ''' field holds. Assigning a new instance moves the handlers to it.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCadastro As System.Windows.Forms.MenuItem
    Friend WithEvents mnuConta As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCalculadora As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCalendario As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSobre As System.Windows.Forms.MenuItem
    Friend WithEvents pnlCadastroUp As System.Windows.Forms.Panel
    Friend WithEvents pnlConta As System.Windows.Forms.Panel
    Friend WithEvents txtInternet As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefone As System.Windows.Forms.TextBox
    Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
    Friend WithEvents txtDiaCadastro As System.Windows.Forms.TextBox
    Friend WithEvents txtComentario As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents picConta As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbNome As System.Windows.Forms.ComboBox
    Friend WithEvents chkPagamento As System.Windows.Forms.RadioButton
    Friend WithEvents chkCompra As System.Windows.Forms.RadioButton
    Friend WithEvents txtDinheiro As System.Windows.Forms.TextBox
    Friend WithEvents btnSalvarM As System.Windows.Forms.Button
    Friend WithEvents btnExcluirM As System.Windows.Forms.Button
    Friend WithEvents btnNovoM As System.Windows.Forms.Button
    ''' <summary>
    ''' txtSaldo is declared as a Label, not a TextBox, so the user cannot edit the text it shows.
    ''' </summary>
    Friend WithEvents txtSaldo As System.Windows.Forms.Label
    Friend WithEvents btnExcluirC As System.Windows.Forms.Button
    Friend WithEvents btnNovoC As System.Windows.Forms.Button
    Friend WithEvents btnSalvarC As System.Windows.Forms.Button
    Friend WithEvents lblOp As System.Windows.Forms.Label
    Friend WithEvents dGridViewMovimento As System.Windows.Forms.DataGridView
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLicenca As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTutorial As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents txtHelp As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuObterSerial As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuObter As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnZerar As System.Windows.Forms.Button
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents pnlUp As System.Windows.Forms.Panel
    Friend WithEvents pnlDown As System.Windows.Forms.Panel

#End Region

    ''' <summary>
    ''' These Integer fields have no initializer, so they start at 0 until assigned.
    ''' </summary>
    Private topMovimento As Integer
    Private topEntradaMovimento As Integer
    Private hInicial As Integer
    Private wInicial As Integer
    ''' <summary>
    ''' As a Byte, getDia holds only 0 to 255. Assigning 256 raises an OverflowException under the
    ''' default integer overflow checks.
    ''' </summary>
    Private getDia As Byte
    Private nonNumberEntered As Boolean
    ''' <summary>
    ''' The explicit False matches the Boolean default. Flags without an initializer, such as
    ''' tabClicada, also start False.
    ''' </summary>
    Private formMax As Boolean = False
    ''' <summary>
    ''' posPanel starts as "conta". Under Option Compare Text, a test such as posPanel = "CONTA" is
    ''' True.
    ''' </summary>
    Private posPanel As String = "conta"
    Private salvarCadastro As Boolean = False
    Private tabClicada As Boolean
    ''' <summary>
    ''' focoConta and formLoading are the only flags here that start True.
    ''' </summary>
    Private focoConta As Boolean = True
    Private cadastroEditado As Boolean
    Private formLoading As Boolean = True
    Private cmbNomeMouseDown As Boolean
    Private maiorCinco As Boolean = False

    ''' <summary>
    ''' The constructor calls InitializeComponent first so that every control field is assigned
    ''' before anything else can touch it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True when Dispose() is called directly and False when called from the
        ' finalizer. Managed objects such as components are released only in the first case.
        If disposing Then
            ' The check guards the case where components was never created, so Dispose is not
            ' called on Nothing.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs whether disposing is True or False, so the form's own resources are
        ' always released.
        MyBase.Dispose(disposing)
    End Sub
End Class
