' Holds the main menu form's constructor, its disposal and the instance fields that the other
' parts of the partial class share. Every field initializer runs once per form instance, so the
' helper forms, the external library objects, the nine SQL connections and the adapter, dataset
' and command groups are built before any menu code runs, and they are reused for the life of the
' form. The constructor calls the designer setup, and Dispose releases the designer's component
' container before the base form disposes itself.
Imports System
Imports System.Math
Imports System.text
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Bitmap
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Management
Imports dllActualizaBDOpe.claActBDOpe
Imports dllActualizaBDPol.claActBDPol
Imports dllActualizaSsDat.claActSsDat
Imports dllActualizaSsKey.claActSsKey
Imports dllInstServSierra.claInstServSierra

Partial Public Class frmTel_MenuPrincipal
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Visual Basic runs the field initializers below right after MyBase.New and before
    ''' InitializeComponent, so every helper object and connection already exists when the controls
    ''' are built.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only on an explicit Dispose call. MyBase.Dispose
        ' still runs in every case.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#End Region

#Region "Definiciones"

    ''' <summary>
    ''' Each New here builds its form or helper class when the menu form is built, even if it is
    ''' never shown or used. One instance is then shared by every caller in the class.
    ''' </summary>
    Private frmMsgConecSql As New frmTel_MsgConecSql
    Private claExhibeLogo As New claseExhibeLogo
    Private claLicMacAdr As New claseMacAdr
    Private claLicMacAdrVista As New claseMacAdrVista
    Private claLeerSSkey As New claseLeerSSkey

    Private frmSplash As New frmTel_Splash
    Private frmAcceso As New frmTel_Acceso
    Private frmfin As New frmPol_Fin
    Private frmAnoOperacion As New frmTel_AnoOperacion
    Private frmAcercaDe As New frmTel_AcercaDe
    Private claValFormatoFecha As New claseValidarFormatoFecha
    Private claLicsServidor As New claseLicsServidor
    Private InstalaLicencia As New claseInstalaLicencia

    Private frmImp As New frmTel_ImpReportes
    Private frmEnviando As New frmTel_Enviando

    ''' <summary>
    ''' These objects come from the imported update and install libraries. They share the form's
    ''' lifetime like the local helpers above.
    ''' </summary>
    Private ActualizaBDope As New dllActualizaBDOpe.claActBDOpe
    Private ActualizaBDpol As New dllActualizaBDPol.claActBDPol
    Private ActualizaSsDat As New dllActualizaSsDat.claActSsDat
    Private ActualizaSskey As New dllActualizaSsKey.claActSsKey
    Private InstServSierra As New dllInstServSierra.claInstServSierra

    Private claVersionAut As New claseVersionAutorizada

    ''' <summary>
    ''' Each SqlConnection starts with an empty connection string, so it must be given one before
    ''' Open. Keeping them separate lets each database stay open on its own.
    ''' </summary>
    Private cnnBDOpe As New SqlConnection
    Private cnnBDCxc As New SqlConnection
    Private cnnBDAut As New SqlConnection
    Private cnnBDOpeCiu As New SqlConnection
    Private cnnBDOpeCli As New SqlConnection
    Private cnnBDPol As New SqlConnection
    Private cnnBDPolPol As New SqlConnection
    Private cnnBDPolAse As New SqlConnection
    Private cnnBDFolio As New SqlConnection

    Private dapVersion As New SqlDataAdapter
    Private dasVersion As New DataSet
    Private cmdVersion As New SqlCommand
    Private dapLic As New SqlDataAdapter
    Private cmdLic As New SqlCommand

    Private dapPol As New SqlDataAdapter
    Private cmdPol As New SqlCommand
    Private dasPol As New DataSet

    ''' <summary>
    ''' Each data area keeps its own adapter, dataset and command, and some also keep a DataView and
    ''' DataTable. Filling one area leaves the others unchanged.
    ''' </summary>
    Private dapSis As New SqlDataAdapter
    Private dasSis As New DataSet
    Private cmdSis As New SqlCommand
    Private davSis As New DataView
    Private datSis As New DataTable

    Private dapCli As New SqlDataAdapter
    Private dasCli As New DataSet
    Private cmdCli As New SqlCommand
    Private davCli As New DataView
    Private datCli As New DataTable

    Private dapCdx As New SqlDataAdapter
    Private dasCdx As New DataSet
    Private cmdCdx As New SqlCommand
    Private davCdx As New DataView
    Private datCdx As New DataTable

    Private dapZon As New SqlDataAdapter
    Private dasZon As New DataSet
    Private cmdZon As New SqlCommand
    Private davZon As New DataView
    Private datZon As New DataTable

    Private dapAse As New SqlDataAdapter
    Private dasAse As New DataSet
    Private cmdAse As New SqlCommand
    Private davAse As New DataView
    Private datAse As New DataTable

    Private dapCiudades As New SqlDataAdapter
    Private dasCiudades As New DataSet
    Private cmdCiudades As New SqlCommand

    Private dapOpe As New SqlDataAdapter
    Private dasOpe As New DataSet
    Private cmdOpe As New SqlCommand
    Private davOpe As New DataView
    Private cmdSum As New SqlCommand

    Private dapPrm As New SqlDataAdapter
    Private dasPrm As New DataSet
    Private cmdPrm As New SqlCommand
    ''' <summary>
    ''' This four-character key is kept as a string so its leading zeros stay intact.
    ''' </summary>
    Private strPrmReg As String = "0001"

    Private dapOpciones As New SqlDataAdapter
    Private dasOpciones As New DataSet
    Private cnnBDSEG As New SqlConnection
    Private dapAnos As New SqlDataAdapter
    Private dasAnos As New DataSet
    Private cmdAnos As New SqlCommand

    Private cmdFolio As New SqlCommand
    Private dapFolio As New SqlDataAdapter
    Private cmdDatos As New SqlCommand
    Private dapDatos As New SqlDataAdapter

    Dim intIr As Integer = 1
    Dim intJr As Integer = 1
    Dim intSegundos As Integer = 30
    ''' <summary>
    ''' intMaxOpc must be declared before ctrlMenu, because initializers run in textual order.
    ''' </summary>
    Dim intMaxOpc As Integer = 8
    ''' <summary>
    ''' Visual Basic treats 8 as the upper bound, so this gives nine menu slots, indexes 0 to 8.
    ''' Changing intMaxOpc later does not resize the array.
    ''' </summary>
    Private ctrlMenu(intMaxOpc) As System.Windows.Forms.MenuItem
    Dim strClave As String = "0001"
    Dim strClaveCnt As String = "0001"
    Dim intAA As Integer = 9

    ''' <summary>
    ''' proLoc and proProc are separate Process objects, so starting one does not reuse the other's
    ''' start settings.
    ''' </summary>
    Dim proLoc As New Process ' Para Ejecutar Programas Externos
    Dim strPathFs As String = "/SierraDocumentacion/Pdf/Manuales/"
    Dim strDirSie As String = "\Sistemas SIERRA"

    Dim RegSvr As New RegistroServidor

    Dim proProc As New Process

    Dim strRegTem As New RegistroTem

    ''' <summary>
    ''' This takes the first two characters of the working directory when the form is built. For
    ''' example, "C:\Apps" gives "C:\SierraDocs".
    ''' </summary>
    Dim strPathDocs As String = Mid(CurDir(), 1, 2) + "\SierraDocs"

    Dim opfExplorador As New OpenFileDialog

    ''' <summary>
    ''' The time parts start at zero until code elsewhere assigns them.
    ''' </summary>
    Dim intHora As Integer = 0
    Dim intMinuto As Integer = 0
    Dim intSegundo As Integer = 0
    Dim intMilisegundo As Integer = 0

    Dim strManualSis As String = "Man_AsesoriaTelefonica.pdf"
    Dim strPathManOtr As String = "/SierraDocumentacion/Sierra/Manuales/Software/Otros/"
    Dim strDirUti As String = "\Utilerias Sierra\Utilerias de Base de Datos SQL\"

    Dim claLic As New claseLicenciamiento

    Dim claLeerLicmacAdr As New claseLeerLicMacAdr
    Dim claValUtiKeyDoc As New claseValidaUtiKeyDoc
    Dim FuncCls As New EncDecMD5

    Dim strNomSvr As String = "(local)"
    ''' <summary>
    ''' These license codes are three-digit strings, so "042" keeps its leading zero, which it would
    ''' lose as an Integer.
    ''' </summary>
    Dim strCveTelLic As String = "042"
    Dim strCvePolCamLic As String = "012"
    Dim strCvePolAseTel As String = "002"

#End Region

End Class
