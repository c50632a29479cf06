' Declares the state and the Windows Forms controls of frmTel_MenuPrincipal. The state is made of
' SqlDataReader fields, each declared next to a String field, along with string, integer, decimal,
' boolean and date fields, stream fields and late-bound Object fields. The controls are WithEvents
' fields: data grids, text boxes, check boxes, timers, tool bar buttons, menu items and status bar
' panels. None of the declarations has an initializer, so each field starts at its type's default:
' Nothing for strings, readers, streams, rows and objects, 0 for numbers, and False for booleans.
' Option Strict Off lets code convert between these types implicitly and call members of Object
' fields late-bound, so type mistakes surface at run time rather than at compile time.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Management

Partial Public Class frmTel_MenuPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A SqlDataReader keeps its connection busy while it is open. Unless the connection string
    ''' enables multiple active result sets, each reader field declared here must be closed before
    ''' another command runs on the same connection. A reader left open in a field between calls
    ''' keeps that connection occupied.
    ''' </summary>
    Private darVersion As SqlDataReader
    Private strVersion As String
    Private strVector As String
    Private strVectorZero As String
    ''' <summary>
    ''' Visual Basic checks Integer arithmetic for overflow by default, so incrementing intVer or
    ''' intKont past 2,147,483,647 throws OverflowException instead of wrapping around.
    ''' </summary>
    Private intVer As Integer
    Private intKont As Integer

    Private darLic As SqlDataReader
    Private strLic As String

    Private darPol As SqlDataReader
    Private strPol As String

    Private strSis As String

    Private darCli As SqlDataReader
    Private strCli As String


    Private darCdx As SqlDataReader
    Private strCdx As String

    Private darZon As SqlDataReader
    Private strZon As String

    Private darAse As SqlDataReader
    Private strAse As String

    Private darCiudades As SqlDataReader
    Private strCiudades As String

    Private windir As String
    Private strBDOpe As String
    Private strDir As String
    Private darOpe As SqlDataReader
    Private strOpe As String
    Private strSum As String
    Private darPrm As SqlDataReader
    Private strPrm As String

    Private strOpciones As String
    Private strNombre As String
    Private strVectorOpciones As String


    Private darTemp As SqlDataReader
    Private strAnos As String
    Private strClaveAnos As String

    Private darFolio As SqlDataReader
    Private strFolio As String
    ''' <summary>
    ''' With Option Strict Off, a String assigned to this Integer converts implicitly: "0042"
    ''' becomes 42, while "A1" throws InvalidCastException at run time.
    ''' </summary>
    Private intFolio As Integer

    Private strDatos As String

    Private strRota As String
    Private bolExisteRegistro As Boolean
    Private bolAutorizaLicencia As Boolean
    Private bolAutorizafecha As Boolean
    Private bolErrLicPc As Boolean
    Private strClaveLicencia As String
    Private strVectorAnos As String
    Private strUsuarioSistema As String
    Private strManual As String

    ''' <summary>
    ''' Despite the str prefix, this field is typed RegistroLicencia and not String, and
    ''' strLicenciaTemporal on the next line is typed LicenciaTemporal. String members cannot be
    ''' called on either of them.
    ''' </summary>
    Private strRegistroLicencia As RegistroLicencia
    Private strLicenciaTemporal As LicenciaTemporal

    Private strLicencia As String
    Private strLicenciaSS As String
    Private strNombreFiscalSS As String
    Private strCodigoSS As String
    Private strClaveSS As String
    Private strAutorizacionesSS As String
    Private strStatusPruebaSS As String
    Private strFechaPruebaSS As String
    Private strNumeroAutSS As String
    Private strNumeroStaSS As String
    Private strClaveRec As String
    Private strClaveBas As String
    Private strFiltro As String
    Private strFilRad As String
    ''' <summary>
    ''' These counters are fields rather than locals, so they keep their values between calls and
    ''' are shared by every method of the form. A method that changes intI while another method is
    ''' still looping on it changes that loop.
    ''' </summary>
    Private intJ As Integer
    Private intI As Integer
    Private intOpc As Integer

    ''' <summary>
    ''' With no As clause and Option Strict Off, this field is typed Object. Comparisons and
    ''' conversions on it are resolved at run time.
    ''' </summary>
    Private Respuesta
    Private strPF As String
    Private strPF2 As String
    Private strPathWget As String
    Private str1 As String
    Private str2 As String
    Private strPathCalc As String
    Private strRegistro As String
    Private strServidor As String
    Private strFue As String
    Private strDes As String
    Private strFilNom As String

    Private bolExisteLicPc As Boolean
    Private bolExisteAse As Boolean
    Private strSelCarp As String
    ''' <summary>
    ''' Dim at class level declares a Private field, so the Dim fields from here on have the same
    ''' access as the Private fields above.
    ''' </summary>
    Dim intRec As Integer
    Dim bolExisteRec As Boolean

    Dim bolError As Boolean
    Dim intK As Integer
    Dim intLinea As Integer

    Dim intReg As Integer
    Dim intMax As Integer
    Dim intMesOpe As Integer
    Dim intPorZro As Integer

    Dim strNumPlu As String
    Dim strNomPlu As String
    Dim strNcoPlu As String

    Dim staCnx As String
    Dim strPath As String
    Dim strCveCiu As String
    Dim strSistema As String
    Dim strArchivo As String
    Dim strMensaje As String
    Dim strArch As String
    Dim strTem As String
    Dim strChkPolSis As String
    Dim strChkPolSop As String
    Dim strPerSis As String
    Dim strPerSop As String

    Dim intSel As Integer

    Dim intCRI As Integer

    ''' <summary>
    ''' A Stream holds an operating-system handle until Close or Dispose is called. Replacing this
    ''' field without closing the old stream leaves the old handle open until garbage collection.
    ''' </summary>
    Dim stmRuta As System.IO.Stream

    Dim strVerSO As String


    'Campos de la tabla de Asesorías 
    Private strNumAse As String
    Private strNomAse As String
    Private strNumCli As String
    Private strNomFis As String
    Private strNomCom As String
    Private strNumSis As String
    Private strNomSis As String
    Private strNomSol As String
    Private strDesAse As String
    Private strHorAse As String
    Private strTieAse As String
    Private strFechaG As String
    Private strPdf As String
    Private strEmail As String
    Private strEmailX As String
    Private strEmail1 As String
    Private strEmail2 As String
    Private strFecFe As String
    Private strPath1 As String
    Private strPath2 As String
    Private strEmaGrl As String
    Private strEmaZon As String
    Private strAsunto As String
    Private strSft As String
    Private strOfi As String
    ''' <summary>
    ''' Until it is assigned, this Date holds Date.MinValue rather than Nothing.
    ''' </summary>
    Private datFecAse As Date
    ''' <summary>
    ''' Decimal keeps sums of decimal amounts exact. For example, 0.1D + 0.2D equals 0.3D exactly,
    ''' which Double does not.
    ''' </summary>
    Private decCtoAse As Decimal
    Private decPorZro As Decimal
    Private intSsl As Integer
    Private bolSsl As Boolean
    Private bolInter As Boolean
    Private bolStaSalVenc As Boolean
    Private bolStaCnt As Boolean

    Private strSta As String
    Private strFac As String
    Private strHoj As String
    Private strTip As String
    Private strSer As String
    Private strCveZon As String
    Private strNomZon As String
    Private strCveGpo As String
    Private strNomGpo As String
    ''' <summary>
    ''' Decimal division keeps the fraction: 90D / 60D gives 1.5D, and Math.Truncate of that gives
    ''' 1D with 0.5D left over.
    ''' </summary>
    Private decHrs As Decimal
    Private decHor As Decimal
    Private decMin As Decimal
    Private decSeg As Decimal
    'Campos de las Instalaciones
    Private strNumIns As String
    Private strNomIns As String


    Private strCnx As String


    Private strPolSis As String
    Private strPolSop As String

    Private strFechaR As String


    ''Integración con Visor de Seguridad

    'dll Encripta

    Private strLinea As String

    'Path SS.dat
    Private strPathSsDat As String
    Private strChkPolAse As String
    Private strChkPolAct As String

    Private strCancel As String


    ''' <summary>
    ''' A StreamWriter buffers its output, so text written through objStreamWriter reaches its
    ''' target only after Flush, Close or Dispose. Both reader and writer keep their underlying
    ''' stream open until they are closed.
    ''' </summary>
    Private objStreamReader As System.IO.StreamReader
    ''' <summary>
    ''' This field is declared As Object, so under Option Strict Off its member calls are bound at
    ''' run time. A misspelt member still compiles and fails with MissingMemberException only when
    ''' that line runs. objEncriptado below behaves the same way.
    ''' </summary>
    Private objDesencriptado As Object
    Private objStreamWriter As System.IO.StreamWriter
    Private objEncriptado As Object

    Private strKey As String

    Dim strVerSft As String
    Dim strSvrSqlCnx As String
    Dim strCnnBDAut As String

    ''' <summary>
    ''' A DataRow stays tied to its DataTable. Reading the current values of a row that has been
    ''' deleted from that table throws DeletedRowInaccessibleException.
    ''' </summary>
    Private dr1 As DataRow
    Private dr2 As DataRow

    ''' <summary>
    ''' These Decimal fields start at 0D, so adding to them before any assignment starts from zero.
    ''' </summary>
    Private decCar As Decimal
    Private decAbo As Decimal
    Private decSal As Decimal
    Private decSalVen As Decimal
#Region " Código generado por el Diseñador de Windows Forms "
    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses. Assigning
    ''' a different instance to one of these fields moves those handlers to the new instance and
    ''' detaches them from the old one.
    ''' </summary>
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNomAse As System.Windows.Forms.Label
    Friend WithEvents lblNumAse As System.Windows.Forms.Label
    Friend WithEvents lblNomCom As System.Windows.Forms.Label
    Friend WithEvents lblNomFis As System.Windows.Forms.Label
    Friend WithEvents lblNumSis As System.Windows.Forms.Label
    Friend WithEvents lblNumCli As System.Windows.Forms.Label
    Friend WithEvents lblNomSis As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents grdCli As System.Windows.Forms.DataGrid
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents grdSis As System.Windows.Forms.DataGrid
    Friend WithEvents txtDesAse As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtHorAse As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents txtTieAse As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkMod As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A DataGridTableStyle applies to a DataGrid only when its MappingName matches the name of the
    ''' bound table. With no match, the grid falls back to default columns built from the data
    ''' source.
    ''' </summary>
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents Cve As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Nombre As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Comercial As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Ciudad As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Gpo As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents Zon As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DataGridTableStyle2 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents CveSis As SymeRix.DataGridTextBoxColumnNoActiveCell
    Friend WithEvents DesSis As SymeRix.DataGridTextBoxColumnNoActiveCell
    ''' <summary>
    ''' An ErrorProvider shows an icon beside a control once SetError is given a message for that
    ''' control. It does not block input by itself.
    ''' </summary>
    Friend WithEvents ErrorProv As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtNomSol As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents dtpFecAse As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread. Tick handlers can therefore update
    ''' controls directly, but a slow handler freezes the form while it runs.
    ''' </summary>
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents btnIniciar As System.Windows.Forms.Button
    Friend WithEvents btnPausa As System.Windows.Forms.Button
    Friend WithEvents btnCero As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents GrabarAse As System.Windows.Forms.ToolBarButton
    Friend WithEvents Pdf As System.Windows.Forms.ToolBarButton
    Friend WithEvents Hojas As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Save As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSis As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents lblSis As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCli As ControlTextBoxString.clase_TextBoxString
    Friend WithEvents lblCli As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents chkNomCom As System.Windows.Forms.CheckBox
    Friend WithEvents Limpiar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the other entry boxes, this one is a plain TextBox. Its Text is an unchecked string
    ''' that has to be parsed before it is used as a number.
    ''' </summary>
    Friend WithEvents txtCtoAse As System.Windows.Forms.TextBox
    Friend WithEvents lblPerSop As System.Windows.Forms.Label
    Friend WithEvents chkSop As System.Windows.Forms.CheckBox
    Friend WithEvents lblPerSis As System.Windows.Forms.Label
    Friend WithEvents chkSis As System.Windows.Forms.CheckBox
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' A MenuItem raises Click only when it has no submenu items. Items that hold submenus only
    ''' open them.
    ''' </summary>
    Friend WithEvents mnuPrm As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents lblFolio As System.Windows.Forms.Label
    Friend WithEvents lblChkSop As System.Windows.Forms.Label
    Friend WithEvents lblChkSis As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Pdfx As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents chkPdf As System.Windows.Forms.CheckBox
    Friend WithEvents lblCopia As System.Windows.Forms.Label
    Friend WithEvents lblMail As System.Windows.Forms.Label
    Friend WithEvents mnuRepAnaCli As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepAnaCom As System.Windows.Forms.MenuItem
    Friend WithEvents chkCtoAse As System.Windows.Forms.CheckBox
    Friend WithEvents chkPolAct As System.Windows.Forms.CheckBox
    Friend WithEvents lblSaldoVencido As System.Windows.Forms.Label
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents chkCancel As System.Windows.Forms.CheckBox
    Friend WithEvents Version As System.Windows.Forms.StatusBarPanel


#End Region

#Region " Windows Form Designer generated code "

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'Inicio Principal
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu

    Friend WithEvents mnuReportes As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMantenimiento As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuConSeg As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBorSeg As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAcercaDe As System.Windows.Forms.MenuItem
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    ''' <summary>
    ''' One ToolTip component can serve many controls, because SetToolTip stores a separate text for
    ''' each control.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' The ToolBar raises a single ButtonClick event for all of its buttons. The handler tells
    ''' buttons apart by comparing e.Button with the button fields, and separator-style buttons such
    ''' as btbaSep1 raise no click.
    ''' </summary>
    Friend WithEvents tbaPrincipal As System.Windows.Forms.ToolBar
    Friend WithEvents btbaSep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents btbaSep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Calculadora As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Informacion As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' Panel text is displayed only while the StatusBar's ShowPanels is True. Otherwise the bar
    ''' shows its own Text and the panels stay hidden.
    ''' </summary>
    Friend WithEvents sbaPrincipal As System.Windows.Forms.StatusBar
    Friend WithEvents sbpNumeroEmpresa As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpNombreEmpresa As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpNumeroUsuario As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpNombreUsuario As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Conexion As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpServidorAutorizado As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbpLicenciaPc As System.Windows.Forms.StatusBarPanel
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents PicLogoF As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Tool bar buttons draw their images through ImageIndex, which points into the ImageList
    ''' assigned to the ToolBar. An index outside that list shows no image.
    ''' </summary>
    Friend WithEvents imlToolBar As System.Windows.Forms.ImageList
    Friend WithEvents mnuRepHojAse As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepAnaSis As System.Windows.Forms.MenuItem
    Friend WithEvents Inciar As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRepAnaAse As System.Windows.Forms.MenuItem

#End Region

End Class
