Imports System.Data.OleDb
Imports Scripting
Imports System.Data.SqlClient
''' <summary>
''' Members of a module are shared by the whole application, so any form can read or overwrite this
''' state at any time.
''' </summary>
Module EditorGlobals

    'Define global variables/constants for the SWAT Editor used in both standalone and ArcView mode
#Region "EditorGlobals"

    'Define constants
    Public Const cArcSWATVersion As String = "2012.10_2.19"
    ''' <summary>
    ''' Built from cArcSWATVersion, so it reads "ArcSWAT 2012.10_2.19" and changes whenever that
    ''' constant changes.
    ''' </summary>
    Public Const strArcSWAT_V As String = "ArcSWAT " & cArcSWATVersion
    Public strArcSWAT_V_Curr As String

#Region "FormVariables"
    'Define forms
    '*************************************
    ''' <summary>
    ''' Each form variable holds one window instance of its type and is Nothing until assigned.
    ''' </summary>
    Public frmEditSubInputForm As frmEditSubInput
    Public frmCropEditForm As frmCropEdit
    Public frmLookUpOVNForm As frmLookUpOVN
    Public frmLookUpSCSForm As frmLookUpSCS
    Public frmHruEditForm As frmHruEdit
    Public frmWgnEditForm As frmWgnEdit
    Public frmBsnEditForm As frmBsnEdit
    Public frmResEditForm As frmResEdit
    Public helpwin As frmHelpMain
    Public frmOpsEditForm As frmOpsEdit
    Public frmAddOpsForm As frmAddOps
    Public frmSnowEditForm As frmSnowEdit
#End Region
    'Define connection objects used in both editor and ArcSWAT
    '********************************************************************
    Public cnSwatInput As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' These connections are only declared here and are Nothing until assigned.
    ''' </summary>
    Public cnSwatParam As System.Data.OleDb.OleDbConnection

    'Define module globals used in both editor and ArcSWAT
    '**********************************************************************
    Public strAccessPath As String = ""
    ''' <summary>
    ''' One trailing As types every name in the list, so all five are String and start as Nothing,
    ''' unlike strAccessPath, which starts as "".
    ''' </summary>
    Public strSQLSubWhere, strSQLLuWhere, strSQLSoilWhere, strSQLSlopeWhere, strSQLPndIDWhere As String
    Public currSoilLayer As Integer
    Public bSetup As Boolean

    Public bolIsArcSWAT As Boolean = False
    Public bolSwatProjChecked As Boolean = False
    Public bolSwatParamChecked As Boolean = False
    Public dictPest As Scripting.Dictionary
    Public valCurrRes, valCurrPtSrc As Integer

    Public strSWATAppPath As String

    ''' <summary>
    ''' Each name takes the type of the next As after it. Only m_wsnWshdGrid ("Watershed") and
    ''' m_wsnClipDemGrid ("ClipDem") get initial values; the other strings start as Nothing.
    ''' </summary>
    Public m_wsnProject, m_wsnOutGDB, m_wsnRasGDB As String, m_wsnWshdGrid As String = "Watershed", m_wsnSwatGDB As String, m_wsnClipDemGrid As String = "ClipDem", m_wsnSoilsGDB, m_wsnSSURGOGDB, m_wsnWeathDB, m_wsnGrid, m_wsnText, m_wsnTextInOut As String
    Public TEMPPATHNAME As String

#End Region

    Public cnSwatWeath As System.Data.OleDb.OleDbConnection

    '****************************************************************************
    ' MODULE LEVEL PUBLIC VARIABLES FOR WEATHER GENERATION
    '****************************************************************************

    Public sWshdShpName, sWeaDatPath As String
    Public lNumberOfLUClasses As Integer
    Public sSoilOption As String
    Public dArea As Double
    Public bSubDayPrecip As Boolean = False, bFig As Boolean = False
    Public bPHU As Boolean
    ''' <summary>
    ''' All six are String and start as Nothing.
    ''' </summary>
    Public sWeag, sRaing, sWindg, sTempg, sRelHg, sSolRg As String
    Public WGTSType As Integer
    Public WGTSType1 As Integer
    Public StopProcess As Boolean
    Public sFileName As String


    Public valTimeStep As Integer

    Public StrOpt As String

    Public blnSimulation As Boolean
    Public blnSimulationEnd As Boolean

    Public blnHrusEnd As Boolean

    Public strMetal1 As String
    Public strMetal2 As String
    Public strMetal3 As String

    'sPSDcat indicates the type of runoff model used for simulating flow in the main channel
    Public sPSDcat, sPointType As String

    ''' <summary>
    ''' bWeat has no initializer, but Boolean defaults to False, so every write flag here starts
    ''' False.
    ''' </summary>
    Public bSol As Boolean = False, bWeat As Boolean, bSub As Boolean = False, bHru As Boolean = False, bWgn As Boolean = False, bRte As Boolean = False, bGw As Boolean = False, bWus As Boolean = False, bMgt As Boolean = False, bChm As Boolean = False, bPnd As Boolean = False, bSwq As Boolean = False, bSep As Boolean = False, bOps As Boolean = False, bBsn As Boolean = False, bWwq As Boolean = False, bCio As Boolean = False

    'Used to disable writing subroutines if insufficient data
    Public bWritesEnabled As Boolean
    'Default model should be run after the projects are written
    Public bDefaults As Boolean
    'SWAT should be run after the model is written
    Public bSwatRun As Boolean
    Public bSwatAutoCal As Boolean
    Public bSensitivity As Boolean

    ''' <summary>
    ''' These integers start at 0 until a value is assigned.
    ''' </summary>
    Public valIPRINT As Integer
    Public valNYSKIP As Integer
    Public strSD As String
    Public valICALEN As Integer
End Module
