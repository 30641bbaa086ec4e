''' <summary>
''' Holds program-wide state that the other modules read and write: database connections, data file
''' paths, licence details and feature flags. Every field is a mutable Friend field except ZV, a
''' compile-time constant, so any module can change a setting others rely on.
''' </summary>
Module GlobalVars
    ''' <summary>
    ''' Connections have no initializer here and stay Nothing until assigned.
    ''' </summary>
    Friend norrerio5Conn As clsConn
    Friend hprhnConn As clsConn
    Friend norrerio5db2Conn As clsConn

    Friend Const ZV As Boolean = False
    Friend crx_lib As String
    Friend data_lib As String
    Friend DATA_MDB As String

    Friend DATA_MDB_RTN As String
    Friend DATA_MDB_RT As String
    Friend globRT2005G As Boolean
    ' Neue Referenztafel 22.01.2020
    Friend globRT2018G As Boolean
    Friend globRT98Tafel As Boolean

    Friend tzvariante As Integer = 2
    Friend modTWVEngbroks As Boolean

    Friend glob_BV As Boolean
    Friend option_gutachten As Boolean
    Friend option_eakte As Boolean

    Friend glob_standard As Boolean
    Friend glob_beamt As Boolean

    Friend reportsDirName As String = "Reports"
    ''' <summary>
    ''' Directory of the running executable. norrerio6ApplicationPath falls back to it when the registry
    ''' holds no path.
    ''' </summary>
    Friend applicationPath As String = My.Application.Info.DirectoryPath
    Friend isDemoLizenz As Boolean = False
    Friend stufe As String = ""
    Friend licensString As String = ""
    Friend noOfLicences As Integer = 0

    Friend glob_beih As Boolean = False
    Friend glob_atz As Boolean = False
    Friend glob_Kostenaufteilung As Boolean = False
    Friend glob_bestandsHochrechnung As Boolean = False
    Friend glob_haslandesabo As Boolean = False
    Friend glob_Jubilaeum As Boolean = False
    Friend glob_JubilaeumAb As Boolean = False
    Friend glob_KEINE_Besoldung As Boolean = False
    Friend glob_ErfassungsClient As Boolean = False
    Friend glob_NurAtz As Boolean = False
    Friend interimNurATZ As Boolean = False
    Friend glob_NurJubi As Boolean = False
    Friend glob_7jahreZins As Boolean = False
    Friend glob_Revision As Boolean = False
    Friend glob_prognose As Boolean = False
    Friend glob_Planungsbaustein As Boolean = False
    Friend glob_AltersVerschiebung As Boolean = False
    Friend glob_RTModify As Boolean = False
	Friend glob_SQLSERVER As Boolean = False
	Friend glob_zinsvektor As Boolean = False
	Friend glob_DAV2004R As Boolean = False
	Friend glob_ZeitRente As Boolean = False

	Friend isDebugMode As Boolean = False
	''' <summary>
	''' Starts True, unlike the other flags in this module, which start False.
	''' </summary>
	Friend glob_break As Boolean = True

	''' <summary>
	''' When True, getProgramData returns the current directory and creates or copies nothing.
	''' </summary>
	Friend isEntwUmgebung As Boolean = False
	Friend glob_abogekuendigt As Boolean = False
End Module
