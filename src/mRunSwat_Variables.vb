' Holds shared run-time state for simulation runs: Boolean mode flags, string settings, two
' integer settings and one instance variable per run-related form. Every field starts at its
' default value (False, 0 or Nothing) until assigned.
Imports System.Data.OleDb

Module mRunSwat_Variables
  Public bSetup As Boolean
  Public bSwatRun As Boolean
  Public bSwatAutoCal As Boolean
  Public bSensitivity As Boolean
  Public strSimDBase As String
  Public strSimText As String
  Public valIPRINT As Integer
  Public valNYSKIP As Integer
  Public strSD As String

  Public frmManualCalForm As frmManualCal
  Public frmRunSwatForm As frmRunSwat
  Public frmSaForm As frmSa
  Public frmAutoCalForm As frmAutoCal
  Public frmReRunSwatForm As frmReRunSwat
  Public frmReportsForm As frmReports
  Public frmSelHRUsForm As frmSelHRUs
  Public frmObsTimeStepForm As frmObsTimeStep
  Public frmSwatOutputForm As frmSwatOutput
  Public frmSetDefaultSimForm As frmSetDefault

End Module
