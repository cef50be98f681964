''' <summary>
''' Shared global state for the application: the current Context in Ctx, the guest, default and
''' administrator group names, form instances, file names, colors, a message queue and the update
''' settings that _Update reads. The months array keeps an empty entry at index 0, so a month number
''' from 1 to 12 indexes its Spanish abbreviation directly. cabVersion is the executing assembly's
''' version as text, which _Update compares with each package's version. PathTemp starts as Nothing
''' and must be assigned before _Update downloads into it.
''' </summary>
Module _Definitions
    Public Ctx As Context
    Public GuestUserCode As String = "0000"
    Public GuestUserName As String = "Guest"
    Public GuestGroup As String = "Guest"
    Public DefaultGroup As String = "User"
    Public AdminGroup As String = "Administrator"

    Public ReadOnly months() As String = {String.Empty, "Ene", "Feb", "Mar", "Abr", "May", "Jun", "Jul", "Ago", "Sep", "Oct", "Nov", "Dic"}
    Public TimeOutServices As Integer = 6000

    ''::: Formularios
    Public _frmIndex As FrmIndex
    Public _MainMenuFrm As FrmMenuPrincipal
    Public _frmMenuFunciones As FrmMenuFunciones
    Public _frmMenuConsultas As FrmMenuConsultas
    Public _frmInventoryMenu As FrmInventoryMenu
    Public _CreateSalesOrderFrm As CreateSalesOrderFrm
    Public _FindItemsFrm As FindItemsFrm
    Public _FindCustomersFrm As FindCustomersFrm
    Public _StockCurrentFrm As StockCurrentFrm
    Public _StockCountingFrm As StockCountingFrm
    Public _StockCountingLineFrm As StockCountingLineFrm

    Public _frmUpdate As FrmUpdate
    Public _frmOptions As FrmOptions
    Public _frmHelp As FrmHelp

    Public EndPoint As String
    Public cabVersion As String = System.Reflection.Assembly.GetExecutingAssembly().GetName.Version.ToString
    Public fileCab As String = "BradeDex.CAB"
    Public fileSdf As String = "Database.sdf"

    Public dateUpdate As Boolean = False

    Public NumColor As Color = color.red
    Public AlphaColor As Color = color.FromArgb(0, 64, 192)

    Public queueMessages As Queue(Of Message) = New Queue(Of Message)
    Public PathTemp As String
    Public actualizacion As _Update.InfoUpdate

    Public WorkOffLine As Boolean = False
    Public timeMiddleSendInfo As Integer = 60000
End Module
