' Holds application-wide state in a VB module, whose Public members are shared and can be reached
' unqualified from every form and class in the project. It keeps one variable per editing,
' selection or lookup form, two OleDb connections, several strings and integers, a dictionary and
' workspace path strings. Nothing here assigns a value, so form and connection variables stay
' Nothing, integers 0 and Booleans False until other code sets them; callers must assign before
' use.
Imports System.Data.OleDb

Module Module1
  Public frmEditSubInputForm As frmEditSubInput
  Public frmEditDatabasesForm As frmEditDatabases
  Public frmPestEditForm As frmPestEdit
  Public frmTillEditForm As frmTillEdit
  Public frmFertEditForm As frmFertEdit
  Public frmUrbanEditForm As frmUrbanEdit
  Public frmCropEditForm As frmCropEdit
  Public frmUsrSoilEditForm As frmUsrSoilEdit
  Public frmLookUpOVNForm As frmLookUpOVN
  Public frmLookUpSCSForm As frmLookUpSCS

  Public frmGwEditForm As frmGwEdit
  Public frmHruEditForm As frmHruEdit
  Public frmRteEditForm As frmRteEdit
  Public frmSolEditForm As frmSolEdit
  Public frmSwqEditForm As frmSwqEdit
  Public frmSubEditForm As frmSubEdit
  Public frmWusEditForm As frmWusEdit
  Public frmWgnEditForm As frmWgnEdit
  Public frmUserWgnEditForm As frmUserWgnEdit
  Public frmChmEditForm As frmChmEdit
  Public frmPndEditForm As frmPndEdit
  Public frmMgtEditForm As frmMgtEdit
  Public frmAddPstForm As frmAddPst
  Public frmMangOpForm As frmMangOp
  Public frmBsnEditForm As frmBsnEdit
  Public frmWwqEditForm As frmWwqEdit
  Public frmWriteInputFilesForm As frmWriteInputFiles

  ''' <summary>
  ''' Both connections are single shared objects, so opening, closing or disposing one affects every
  ''' piece of code that uses it; nothing in this module opens them.
  ''' </summary>
  Public cnSwatInput As OleDbConnection
  Public cnSwatParam As OleDbConnection
  Public frmSelResForm As frmSelRes
  Public frmResEditForm As frmResEdit
  Public frmSelPtSrcForm As frmSelPtSrc
  Public frmPointSrcEditForm As frmPointSrcEdit
  Public strSQLSubWhere As String
  Public strSQLLuWhere As String
  Public strSQLSoilWhere As String
  Public strSQLSlopeWhere As String
  Public currSoilLayer As Integer
  Public helpwin As frmHelpMain
  Public frmIntegrateAPEXForm As frmIntegrateAPEX
  Public bSetup As Boolean
  ''' <summary>
  ''' Scripting.Dictionary is the COM Scripting Runtime type, so the project needs that reference;
  ''' the field starts as Nothing and must be created with New before items are added.
  ''' </summary>
  Public dictPest As Scripting.Dictionary
  Public frmSelApexForm As frmSelApex
  Public valCurrRes As Integer
  Public valCurrPtSrc As Integer
  Public frmOpSchedulesForm As frmOpSchedules
  Public frmOpsEditForm As frmOpsEdit
  Public frmAddOpsForm As frmAddOps
  Public frmSeptWqEditForm As frmSeptWqEdit
  Public frmSepEditForm As frmSepEdit
  Public frmLupEditForm As frmLupEdit
  Public frmSelLuForm As frmSelLu

  Public frmSnowEditForm As frmSnowEdit

  Public strSWATAppPath As String 'application path
  Public m_wsnProject As String   'project workspace
  Public m_wsnOutGDB As String   'project geodatabase

  Public m_wsnRasGDB As String
  Public m_wsnSwatGDB As String
  Public m_wsnTextInOut As String

End Module
