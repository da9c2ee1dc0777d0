' Declares a version label and a private native entry point that takes four strings and returns a
' Double.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.Odbc
Partial Public Module mPrintInputFiles2005


    Private Const strArcSWAT_V As String = "ArcSWAT 2012.10_8.26"

    ''' <summary>
    ''' A Declare with no charset modifier marshals these strings as ANSI.
    ''' </summary>
    Private Declare Function Main Lib "myphu.dll" Alias "main" (ByVal Luse As String, ByVal Y As String, ByVal X As String, ByVal DataPath As String) As Double


End Module
