Option Strict Off
Option Explicit On
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic


Partial Public Class frmHruEdit
	Inherits System.Windows.Forms.Form
	
       ''' <summary>
       ''' Every handler passes identical arguments except sender, which tells the shared routine
       ''' which box to check.
       ''' </summary>
       Private Sub txtCDN_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCDN.Leave
           ' These handlers qualify the call with mSwatFunctions and pass four arguments, while
           ' the handlers in the other part of this class pass an empty string as a fifth.
           mSwatFunctions.InpuValidation_Leave(sender, htMax, htMin, tbHru)
       End Sub
       Private Sub txtNPERCO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNPERCO.Leave
           ' tbHru is read each time the handler runs, and cmdSave_Click reassigns it after
           ' reloading, so the routine gets the current table.
           mSwatFunctions.InpuValidation_Leave(sender, htMax, htMin, tbHru)
       End Sub
       Private Sub txtPHOSKD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPHOSKD.Leave
           mSwatFunctions.InpuValidation_Leave(sender, htMax, htMin, tbHru)
       End Sub
       Private Sub txtPSP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPSP.Leave
           mSwatFunctions.InpuValidation_Leave(sender, htMax, htMin, tbHru)
       End Sub
       Private Sub txtSDNCO_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSDNCO.Leave
           ' Like every handler here, this runs on Leave, so the check happens when focus moves
           ' off the box, not on each keystroke.
           mSwatFunctions.InpuValidation_Leave(sender, htMax, htMin, tbHru)
       End Sub

       ''' <summary>
       ''' Wetland boxes use the same routine and limit tables as the nutrient boxes.
       ''' </summary>
       Private Sub txtIWETILE_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIWETILE.Leave
           ' These take the same four arguments as the nutrient handlers, so any change to the
           ' routine's signature must be made in each of these handlers.
           mSwatFunctions.InpuValidation_Leave(sender, htMax, htMin, tbHru)
       End Sub
       Private Sub txtIWETGW_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIWETGW.Leave
           mSwatFunctions.InpuValidation_Leave(sender, htMax, htMin, tbHru)
       End Sub
End Class
