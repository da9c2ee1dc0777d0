' Builds the three parameterized OLE DB commands that let the form's data adapter write edited
' rows of the ops table back to the database. Each Create method composes an SQL string, attaches
' a new command on the shared EditorGlobals.cnSwatInput connection to adpSwat, and fills that
' command's parameter collection with source-column bindings. When Update runs, the adapter copies
' values from each DataRow into those parameters. Rows the adapter sees as added go through the
' insert, modified ones through the update and deleted ones through the delete, and the latter two
' locate the record by OID. adpSwat must already exist before any of the three methods runs, since
' each one assigns a property on it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing

Partial Public Class frmOpsEdit
    Inherits System.Windows.Forms.Form

#Region "  Class Member Declarations  "
    ''' <summary>
    ''' Adapter that receives the insert, update and delete commands built below. Each Create method
    ''' dereferences it, so it has to be assigned first or the call fails with a
    ''' NullReferenceException.
    ''' </summary>
    Private adpSwat As OleDbDataAdapter

    'Insert Command
    Private pcInsert As OleDbParameterCollection
    ''' <summary>
    ''' SQL text of the insert, kept in a field once CreateInsertCommand builds it. pcInsert above
    ''' refers to the Parameters collection of the adapter's InsertCommand itself, so adding through
    ''' it configures that command directly.
    ''' </summary>
    Private strInsert As String

    'Update Command
    Private pcUpdate As OleDbParameterCollection
    ''' <summary>
    ''' SQL text of the update. Its parameter list pcUpdate has one more entry than the insert's:
    ''' the trailing key used by the WHERE clause.
    ''' </summary>
    Private strUpdate As String

    'Delete Command
    Private pcDelete As OleDbParameterCollection
    ''' <summary>
    ''' SQL text of the delete. pcDelete ends up holding only the key parameter.
    ''' </summary>
    Private strDelete As String
#End Region


#Region "  SQL Command Objects  "
    ''' <summary>
    ''' Sets adpSwat.InsertCommand to a command that writes one ops record per added DataRow,
    ''' binding 86 data columns. OID is not in the column list, so no key value is sent and the
    ''' table decides what that column gets.
    ''' </summary>
    Private Sub CreateInsertCommand()
        ' MONTH and DAY are bracketed so the engine reads them as column names rather than as
        ' built-in names. The placeholder order in VALUES must mirror the Add calls below exactly.
        strInsert = "INSERT INTO ops " & _
            "(SUBBASIN, HRU, LANDUSE, SOIL, SLOPE_CD, IYEAR, [MONTH], [DAY], " & _
            "MGT_OP, OP_DESC, TERR_P, TERR_CN, TERR_SL, DRAIN_D, DRAIN_T, DRAIN_G, DRAIN_IDEP, CONT_CN, CONT_P, " & _
            "VFSI, VFSRATIO, VFSCON, VFSCH, STRIP_N, STRIP_CN, STRIP_C, STRIP_P, FIRE_CN, GWATI, GWATN, GWATL, GWATW, GWATD, GWATS, GWATSPCON, " & _
            "CROPNO_UPD, HI_UPD, LAIMX_UPD, SO_RES_FLAG, SO_RES, RO_BMP_FLAG, RO_BMP_SED, RO_BMP_PP, RO_BMP_SP, RO_BMP_PN, RO_BMP_SN, " & _
            "SALT1_SURQ, SALT2_SURQ, SALT3_SURQ, SALT4_SURQ, SALT5_SURQ, SALT6_SURQ, SALT7_SURQ, SALT8_SURQ, SALT9_SURQ, SALT10_SURQ, " & _
            "SALT1_LATQ, SALT2_LATQ, SALT3_LATQ, SALT4_LATQ, SALT5_LATQ, SALT6_LATQ, SALT7_LATQ, SALT8_LATQ, SALT9_LATQ, SALT10_LATQ, " & _
            "SALT1_GWQ, SALT2_GWQ, SALT3_GWQ, SALT4_GWQ, SALT5_GWQ, SALT6_GWQ, SALT7_GWQ, SALT8_GWQ, SALT9_GWQ, SALT10_GWQ, " & _
            "SALT1_TILEQ, SALT2_TILEQ, SALT3_TILEQ, SALT4_TILEQ, SALT5_TILEQ, SALT6_TILEQ, SALT7_TILEQ, SALT8_TILEQ, SALT9_TILEQ, SALT10_TILEQ) " & _
            "VALUES " & _
            "(@SUBBASIN, @HRU, @LANDUSE, @SOIL, @SLOPE_CD, @IYEAR, @MONTH, @DAY, " & _
            "@MGT_OP, @OP_DESC, @TERR_P, @TERR_CN, @TERR_SL, @DRAIN_D, @DRAIN_T, @DRAIN_G, @DRAIN_IDEP, @CONT_CN, @CONT_P, " & _
            "@VFSI, @VFSRATIO, @VFSCON, @VFSCH, @STRIP_N, @STRIP_CN, @STRIP_C, @STRIP_P, @FIRE_CN, @GWATI, @GWATN, @GWATL, @GWATW, @GWATD, @GWATS, @GWATSPCON, " & _
            "@CROPNO_UPD, @HI_UPD, @LAIMX_UPD, @SO_RES_FLAG, @SO_RES, @RO_BMP_FLAG, @RO_BMP_SED, @RO_BMP_PP, @RO_BMP_SP, @RO_BMP_PN, @RO_BMP_SN, " & _
            "@SALT1_SURQ, @SALT2_SURQ, @SALT3_SURQ, @SALT4_SURQ, @SALT5_SURQ, @SALT6_SURQ, @SALT7_SURQ, @SALT8_SURQ, @SALT9_SURQ, @SALT10_SURQ, " & _
            "@SALT1_LATQ, @SALT2_LATQ, @SALT3_LATQ, @SALT4_LATQ, @SALT5_LATQ, @SALT6_LATQ, @SALT7_LATQ, @SALT8_LATQ, @SALT9_LATQ, @SALT10_LATQ, " & _
            "@SALT1_GWQ, @SALT2_GWQ, @SALT3_GWQ, @SALT4_GWQ, @SALT5_GWQ, @SALT6_GWQ, @SALT7_GWQ, @SALT8_GWQ, @SALT9_GWQ, @SALT10_GWQ, " & _
            "@SALT1_TILEQ, @SALT2_TILEQ, @SALT3_TILEQ, @SALT4_TILEQ, @SALT5_TILEQ, @SALT6_TILEQ, @SALT7_TILEQ, @SALT8_TILEQ, @SALT9_TILEQ, @SALT10_TILEQ);"

        ' Uses the shared connection object without opening it here; the adapter opens a closed
        ' connection for the duration of Update and closes it again afterwards.
        adpSwat.InsertCommand = New OleDbCommand(strInsert, EditorGlobals.cnSwatInput)

        ' Set Parameters...
        pcInsert = adpSwat.InsertCommand.Parameters

        ' The OLE DB provider binds parameters by position, not by name, so these names are labels
        ' only and the Nth Add must match the Nth placeholder in strInsert. Adding or reordering a
        ' column means editing both places in step. Size 0 sets no fixed length, and the last
        ' argument is the DataTable column whose current value the adapter copies in for each row.
        pcInsert.Add("@SUBBASIN", OleDbType.Integer, 0, "SUBBASIN") '"SUBBASIN"
        pcInsert.Add("@HRU", OleDbType.Integer, 0, "HRU") '"HRU"
        ' Text columns are typed VarChar, the identifier and date columns Integer, and the
        ' remaining measures Single. Values in the DataTable must convert to these types, or
        ' writing that row fails.
        pcInsert.Add("@LANDUSE", OleDbType.VarChar, 0, "LANDUSE") '"LANDUSE"
        pcInsert.Add("@SOIL", OleDbType.VarChar, 0, "SOIL") '"SOIL"
        pcInsert.Add("@SLOPE_CD", OleDbType.VarChar, 0, "SLOPE_CD") '"SLOPE_CD"
        pcInsert.Add("@IYEAR", OleDbType.Integer, 0, "IYEAR") '"IYEAR"
        ' The source column is MONTH without brackets, because the brackets belong only to the SQL
        ' text and not to the DataTable column name.
        pcInsert.Add("@MONTH", OleDbType.Integer, 0, "MONTH") '"MONTH"
        pcInsert.Add("@DAY", OleDbType.Integer, 0, "DAY") '"DAY"
        pcInsert.Add("@MGT_OP", OleDbType.Integer, 0, "MGT_OP") '"MGT_OP"
        pcInsert.Add("@OP_DESC", OleDbType.VarChar, 0, "OP_DESC") '"OP_DESC"
        pcInsert.Add("@TERR_P", OleDbType.Single, 0, "TERR_P") '"TERR_P"
        pcInsert.Add("@TERR_CN", OleDbType.Single, 0, "TERR_CN") '"TERR_CN"
        pcInsert.Add("@TERR_SL", OleDbType.Single, 0, "TERR_SL") '"TERR_SL"
        pcInsert.Add("@DRAIN_D", OleDbType.Single, 0, "DRAIN_D") '"DRAIN_D"
        pcInsert.Add("@DRAIN_T", OleDbType.Single, 0, "DRAIN_T") '"DRAIN_T"
        pcInsert.Add("@DRAIN_G", OleDbType.Single, 0, "DRAIN_G") '"DRAIN_G"
        pcInsert.Add("@DRAIN_IDEP", OleDbType.Single, 0, "DRAIN_IDEP") '"DRAIN_IDEP"
        pcInsert.Add("@CONT_CN", OleDbType.Single, 0, "CONT_CN") '"CONT_CN"
        pcInsert.Add("@CONT_P", OleDbType.Single, 0, "CONT_P") '"CONT_P"
        pcInsert.Add("@VFSI", OleDbType.Single, 0, "VFSI") '"VFSI"
        pcInsert.Add("@VFSRATIO", OleDbType.Single, 0, "VFSRATIO") '"VFSRATIO"
        pcInsert.Add("@VFSCON", OleDbType.Single, 0, "VFSCON") '"VFSCON"
        pcInsert.Add("@VFSCH", OleDbType.Single, 0, "VFSCH") '"VFSCH"
        pcInsert.Add("@STRIP_N", OleDbType.Single, 0, "STRIP_N") '"STRIP_N"
        pcInsert.Add("@STRIP_CN", OleDbType.Single, 0, "STRIP_CN") '"STRIP_CN"
        pcInsert.Add("@STRIP_C", OleDbType.Single, 0, "STRIP_C") '"STRIP_C"
        pcInsert.Add("@STRIP_P", OleDbType.Single, 0, "STRIP_P") '"STRIP_P"
        pcInsert.Add("@FIRE_CN", OleDbType.Single, 0, "FIRE_CN") '"FIRE_CN"
        pcInsert.Add("@GWATI", OleDbType.Single, 0, "GWATI") '"GWATI"
        pcInsert.Add("@GWATN", OleDbType.Single, 0, "GWATN") '"GWATN"
        pcInsert.Add("@GWATL", OleDbType.Single, 0, "GWATL") '"GWATL"
        pcInsert.Add("@GWATW", OleDbType.Single, 0, "GWATW") '"GWATW"
        pcInsert.Add("@GWATD", OleDbType.Single, 0, "GWATD") '"GWATD"
        pcInsert.Add("@GWATS", OleDbType.Single, 0, "GWATS") '"GWATS"
        pcInsert.Add("@GWATSPCON", OleDbType.Single, 0, "GWATSPCON") '"GWATSPCON"
        pcInsert.Add("@CROPNO_UPD", OleDbType.Single, 0, "CROPNO_UPD") '"CROPNO_UPD"
        pcInsert.Add("@HI_UPD", OleDbType.Single, 0, "HI_UPD") '"HI_UPD"
        pcInsert.Add("@LAIMX_UPD", OleDbType.Single, 0, "LAIMX_UPD") '"LAIMX_UPD"
        pcInsert.Add("@SO_RES_FLAG", OleDbType.Single, 0, "SO_RES_FLAG") '"SO_RES_FLAG"
        pcInsert.Add("@SO_RES", OleDbType.Single, 0, "SO_RES") '"SO_RES"
        pcInsert.Add("@RO_BMP_FLAG", OleDbType.Single, 0, "RO_BMP_FLAG") '"RO_BMP_FLAG"
        pcInsert.Add("@RO_BMP_SED", OleDbType.Single, 0, "RO_BMP_SED") '"RO_BMP_SED"
        pcInsert.Add("@RO_BMP_PP", OleDbType.Single, 0, "RO_BMP_PP") '"RO_BMP_PP"
        pcInsert.Add("@RO_BMP_SP", OleDbType.Single, 0, "RO_BMP_SP") '"RO_BMP_SP"
        pcInsert.Add("@RO_BMP_PN", OleDbType.Single, 0, "RO_BMP_PN") '"RO_BMP_PN"
        pcInsert.Add("@RO_BMP_SN", OleDbType.Single, 0, "RO_BMP_SN") '"RO_BMP_SN"
        ' The forty salt parameters run SALT1 to SALT10 for SURQ, then LATQ, GWQ and TILEQ, the
        ' same grouping as the column list. Because binding is positional, swapping SALT2 ahead of
        ' SALT1 would silently store each value in the other column.
        pcInsert.Add("@SALT1_SURQ", OleDbType.Single, 0, "SALT1_SURQ") '"SALT1_SURQ"
        pcInsert.Add("@SALT2_SURQ", OleDbType.Single, 0, "SALT2_SURQ") '"SALT2_SURQ"
        pcInsert.Add("@SALT3_SURQ", OleDbType.Single, 0, "SALT3_SURQ") '"SALT3_SURQ"
        pcInsert.Add("@SALT4_SURQ", OleDbType.Single, 0, "SALT4_SURQ") '"SALT4_SURQ"
        pcInsert.Add("@SALT5_SURQ", OleDbType.Single, 0, "SALT5_SURQ") '"SALT5_SURQ"
        pcInsert.Add("@SALT6_SURQ", OleDbType.Single, 0, "SALT6_SURQ") '"SALT6_SURQ"
        pcInsert.Add("@SALT7_SURQ", OleDbType.Single, 0, "SALT7_SURQ") '"SALT7_SURQ"
        pcInsert.Add("@SALT8_SURQ", OleDbType.Single, 0, "SALT8_SURQ") '"SALT8_SURQ"
        pcInsert.Add("@SALT9_SURQ", OleDbType.Single, 0, "SALT9_SURQ") '"SALT9_SURQ"
        pcInsert.Add("@SALT10_SURQ", OleDbType.Single, 0, "SALT10_SURQ") '"SALT10_SURQ"
        pcInsert.Add("@SALT1_LATQ", OleDbType.Single, 0, "SALT1_LATQ") '"SALT1_LATQ"
        pcInsert.Add("@SALT2_LATQ", OleDbType.Single, 0, "SALT2_LATQ") '"SALT2_LATQ"
        pcInsert.Add("@SALT3_LATQ", OleDbType.Single, 0, "SALT3_LATQ") '"SALT3_LATQ"
        pcInsert.Add("@SALT4_LATQ", OleDbType.Single, 0, "SALT4_LATQ") '"SALT4_LATQ"
        pcInsert.Add("@SALT5_LATQ", OleDbType.Single, 0, "SALT5_LATQ") '"SALT5_LATQ"
        pcInsert.Add("@SALT6_LATQ", OleDbType.Single, 0, "SALT6_LATQ") '"SALT6_LATQ"
        pcInsert.Add("@SALT7_LATQ", OleDbType.Single, 0, "SALT7_LATQ") '"SALT7_LATQ"
        pcInsert.Add("@SALT8_LATQ", OleDbType.Single, 0, "SALT8_LATQ") '"SALT8_LATQ"
        pcInsert.Add("@SALT9_LATQ", OleDbType.Single, 0, "SALT9_LATQ") '"SALT9_LATQ"
        pcInsert.Add("@SALT10_LATQ", OleDbType.Single, 0, "SALT10_LATQ") '"SALT10_LATQ"
        pcInsert.Add("@SALT1_GWQ", OleDbType.Single, 0, "SALT1_GWQ") '"SALT1_GWQ"
        pcInsert.Add("@SALT2_GWQ", OleDbType.Single, 0, "SALT2_GWQ") '"SALT2_GWQ"
        pcInsert.Add("@SALT3_GWQ", OleDbType.Single, 0, "SALT3_GWQ") '"SALT3_GWQ"
        pcInsert.Add("@SALT4_GWQ", OleDbType.Single, 0, "SALT4_GWQ") '"SALT4_GWQ"
        pcInsert.Add("@SALT5_GWQ", OleDbType.Single, 0, "SALT5_GWQ") '"SALT5_GWQ"
        pcInsert.Add("@SALT6_GWQ", OleDbType.Single, 0, "SALT6_GWQ") '"SALT6_GWQ"
        pcInsert.Add("@SALT7_GWQ", OleDbType.Single, 0, "SALT7_GWQ") '"SALT7_GWQ"
        pcInsert.Add("@SALT8_GWQ", OleDbType.Single, 0, "SALT8_GWQ") '"SALT8_GWQ"
        pcInsert.Add("@SALT9_GWQ", OleDbType.Single, 0, "SALT9_GWQ") '"SALT9_GWQ"
        pcInsert.Add("@SALT10_GWQ", OleDbType.Single, 0, "SALT10_GWQ") '"SALT10_GWQ"
        pcInsert.Add("@SALT1_TILEQ", OleDbType.Single, 0, "SALT1_TILEQ") '"SALT1_TILEQ"
        pcInsert.Add("@SALT2_TILEQ", OleDbType.Single, 0, "SALT2_TILEQ") '"SALT2_TILEQ"
        pcInsert.Add("@SALT3_TILEQ", OleDbType.Single, 0, "SALT3_TILEQ") '"SALT3_TILEQ"
        pcInsert.Add("@SALT4_TILEQ", OleDbType.Single, 0, "SALT4_TILEQ") '"SALT4_TILEQ"
        pcInsert.Add("@SALT5_TILEQ", OleDbType.Single, 0, "SALT5_TILEQ") '"SALT5_TILEQ"
        pcInsert.Add("@SALT6_TILEQ", OleDbType.Single, 0, "SALT6_TILEQ") '"SALT6_TILEQ"
        pcInsert.Add("@SALT7_TILEQ", OleDbType.Single, 0, "SALT7_TILEQ") '"SALT7_TILEQ"
        pcInsert.Add("@SALT8_TILEQ", OleDbType.Single, 0, "SALT8_TILEQ") '"SALT8_TILEQ"
        pcInsert.Add("@SALT9_TILEQ", OleDbType.Single, 0, "SALT9_TILEQ") '"SALT9_TILEQ"
        ' This is the 86th parameter, matching the 86 placeholders in the VALUES list. If the two
        ' counts differ, the command fails when it is executed.
        pcInsert.Add("@SALT10_TILEQ", OleDbType.Single, 0, "SALT10_TILEQ") '"SALT10_TILEQ"
    End Sub

    ''' <summary>
    ''' Sets adpSwat.UpdateCommand to overwrite every data column of the ops record whose OID equals
    ''' the edited DataRow's original OID. All 86 SET values come from the row's current version, so
    ''' fields the user did not touch are rewritten with their unchanged values.
    ''' </summary>
    Private Sub CreateUpdateCommand()
        ' The SET assignments follow the insert's column order, and WHERE OID comes last. That is
        ' why @OID is added only after every data parameter.
        strUpdate = "UPDATE ops SET " & _
            "SUBBASIN = @SUBBASIN, HRU = @HRU, LANDUSE = @LANDUSE, SOIL = @SOIL, SLOPE_CD = @SLOPE_CD, IYEAR = @IYEAR, [MONTH] = @MONTH, [DAY] =  @DAY, " & _
            "MGT_OP = @MGT_OP, OP_DESC = @OP_DESC, TERR_P = @TERR_P, TERR_CN = @TERR_CN, TERR_SL = @TERR_SL, " & _
            "DRAIN_D = @DRAIN_D, DRAIN_T = @DRAIN_T, DRAIN_G = @DRAIN_G, DRAIN_IDEP = @DRAIN_IDEP, " & _
            "CONT_CN = @CONT_CN, CONT_P = @CONT_P, VFSI = @VFSI, VFSRATIO = @VFSRATIO, VFSCON = @VFSCON, VFSCH = @VFSCH, " & _
            "STRIP_N = @STRIP_N, STRIP_CN = @STRIP_CN, STRIP_C = @STRIP_C, STRIP_P = @STRIP_P, FIRE_CN = @FIRE_CN, " & _
            "GWATI = @GWATI, GWATN = @GWATN, GWATL = @GWATL, GWATW = @GWATW, GWATD = @GWATD, GWATS = @GWATS, GWATSPCON = @GWATSPCON, " & _
            "CROPNO_UPD = @CROPNO_UPD, HI_UPD = @HI_UPD, LAIMX_UPD = @LAIMX_UPD, " & _
            "SO_RES_FLAG = @SO_RES_FLAG, SO_RES = @SO_RES, RO_BMP_FLAG = @RO_BMP_FLAG, RO_BMP_SED = @RO_BMP_SED, RO_BMP_PP = @RO_BMP_PP, " & _
            "RO_BMP_SP = @RO_BMP_SP, RO_BMP_PN = @RO_BMP_PN, RO_BMP_SN = @RO_BMP_SN, " & _
            "SALT1_SURQ = @SALT1_SURQ, SALT2_SURQ = @SALT2_SURQ, SALT3_SURQ = @SALT3_SURQ, SALT4_SURQ = @SALT4_SURQ, SALT5_SURQ = @SALT5_SURQ, " & _
            "SALT6_SURQ = @SALT6_SURQ, SALT7_SURQ = @SALT7_SURQ, SALT8_SURQ = @SALT8_SURQ, SALT9_SURQ = @SALT9_SURQ, SALT10_SURQ = @SALT10_SURQ, " & _
            "SALT1_LATQ = @SALT1_LATQ, SALT2_LATQ = @SALT2_LATQ, SALT3_LATQ = @SALT3_LATQ, SALT4_LATQ = @SALT4_LATQ, SALT5_LATQ = @SALT5_LATQ, " & _
            "SALT6_LATQ = @SALT6_LATQ, SALT7_LATQ = @SALT7_LATQ, SALT8_LATQ = @SALT8_LATQ, SALT9_LATQ = @SALT9_LATQ, SALT10_LATQ = @SALT10_LATQ, " & _
            "SALT1_GWQ = @SALT1_GWQ, SALT2_GWQ = @SALT2_GWQ, SALT3_GWQ = @SALT3_GWQ, SALT4_GWQ = @SALT4_GWQ, SALT5_GWQ = @SALT5_GWQ, " & _
            "SALT6_GWQ = @SALT6_GWQ, SALT7_GWQ = @SALT7_GWQ, SALT8_GWQ = @SALT8_GWQ, SALT9_GWQ = @SALT9_GWQ, SALT10_GWQ = @SALT10_GWQ, " & _
            "SALT1_TILEQ = @SALT1_TILEQ, SALT2_TILEQ = @SALT2_TILEQ, SALT3_TILEQ = @SALT3_TILEQ, SALT4_TILEQ = @SALT4_TILEQ, SALT5_TILEQ = @SALT5_TILEQ, " & _
            "SALT6_TILEQ = @SALT6_TILEQ, SALT7_TILEQ = @SALT7_TILEQ, SALT8_TILEQ = @SALT8_TILEQ, SALT9_TILEQ = @SALT9_TILEQ, SALT10_TILEQ = @SALT10_TILEQ " & _
            "WHERE OID = @OID;"

        ' Bound to the same shared connection as the insert and delete commands, so all three run
        ' against one database.
        adpSwat.UpdateCommand = New OleDbCommand(strUpdate, EditorGlobals.cnSwatInput)

        ' Set Parameters...
        pcUpdate = adpSwat.UpdateCommand.Parameters

        ' The positional rule from the insert applies here too. These 86 additions must stay in
        ' SET order, with the key after them.
        pcUpdate.Add("@SUBBASIN", OleDbType.Integer, 0, "SUBBASIN") '"SUBBASIN"
        pcUpdate.Add("@HRU", OleDbType.Integer, 0, "HRU") '"HRU"
        pcUpdate.Add("@LANDUSE", OleDbType.VarChar, 0, "LANDUSE") '"LANDUSE"
        pcUpdate.Add("@SOIL", OleDbType.VarChar, 0, "SOIL") '"SOIL"
        pcUpdate.Add("@SLOPE_CD", OleDbType.VarChar, 0, "SLOPE_CD") '"SLOPE_CD"
        pcUpdate.Add("@IYEAR", OleDbType.Integer, 0, "IYEAR") '"IYEAR"
        pcUpdate.Add("@MONTH", OleDbType.Integer, 0, "MONTH") '"MONTH"
        pcUpdate.Add("@DAY", OleDbType.Integer, 0, "DAY") '"DAY"
        pcUpdate.Add("@MGT_OP", OleDbType.Integer, 0, "MGT_OP") '"MGT_OP"
        pcUpdate.Add("@OP_DESC", OleDbType.VarChar, 0, "OP_DESC") '"OP_DESC"
        pcUpdate.Add("@TERR_P", OleDbType.Single, 0, "TERR_P") '"TERR_P"
        pcUpdate.Add("@TERR_CN", OleDbType.Single, 0, "TERR_CN") '"TERR_CN"
        pcUpdate.Add("@TERR_SL", OleDbType.Single, 0, "TERR_SL") '"TERR_SL"
        pcUpdate.Add("@DRAIN_D", OleDbType.Single, 0, "DRAIN_D") '"DRAIN_D"
        pcUpdate.Add("@DRAIN_T", OleDbType.Single, 0, "DRAIN_T") '"DRAIN_T"
        pcUpdate.Add("@DRAIN_G", OleDbType.Single, 0, "DRAIN_G") '"DRAIN_G"
        pcUpdate.Add("@DRAIN_IDEP", OleDbType.Single, 0, "DRAIN_IDEP") '"DRAIN_IDEP"
        pcUpdate.Add("@CONT_CN", OleDbType.Single, 0, "CONT_CN") '"CONT_CN"
        pcUpdate.Add("@CONT_P", OleDbType.Single, 0, "CONT_P") '"CONT_P"
        pcUpdate.Add("@VFSI", OleDbType.Single, 0, "VFSI") '"VFSI"
        pcUpdate.Add("@VFSRATIO", OleDbType.Single, 0, "VFSRATIO") '"VFSRATIO"
        pcUpdate.Add("@VFSCON", OleDbType.Single, 0, "VFSCON") '"VFSCON"
        pcUpdate.Add("@VFSCH", OleDbType.Single, 0, "VFSCH") '"VFSCH"
        pcUpdate.Add("@STRIP_N", OleDbType.Single, 0, "STRIP_N") '"STRIP_N"
        pcUpdate.Add("@STRIP_CN", OleDbType.Single, 0, "STRIP_CN") '"STRIP_CN"
        pcUpdate.Add("@STRIP_C", OleDbType.Single, 0, "STRIP_C") '"STRIP_C"
        pcUpdate.Add("@STRIP_P", OleDbType.Single, 0, "STRIP_P") '"STRIP_P"
        pcUpdate.Add("@FIRE_CN", OleDbType.Single, 0, "FIRE_CN") '"FIRE_CN"
        pcUpdate.Add("@GWATI", OleDbType.Single, 0, "GWATI") '"GWATI"
        pcUpdate.Add("@GWATN", OleDbType.Single, 0, "GWATN") '"GWATN"
        pcUpdate.Add("@GWATL", OleDbType.Single, 0, "GWATL") '"GWATL"
        pcUpdate.Add("@GWATW", OleDbType.Single, 0, "GWATW") '"GWATW"
        pcUpdate.Add("@GWATD", OleDbType.Single, 0, "GWATD") '"GWATD"
        pcUpdate.Add("@GWATS", OleDbType.Single, 0, "GWATS") '"GWATS"
        pcUpdate.Add("@GWATSPCON", OleDbType.Single, 0, "GWATSPCON") '"GWATSPCON"
        pcUpdate.Add("@CROPNO_UPD", OleDbType.Single, 0, "CROPNO_UPD") '"CROPNO_UPD"
        pcUpdate.Add("@HI_UPD", OleDbType.Single, 0, "HI_UPD") '"HI_UPD"
        pcUpdate.Add("@LAIMX_UPD", OleDbType.Single, 0, "LAIMX_UPD") '"LAIMX_UPD"
        pcUpdate.Add("@SO_RES_FLAG", OleDbType.Single, 0, "SO_RES_FLAG") '"SO_RES_FLAG"
        pcUpdate.Add("@SO_RES", OleDbType.Single, 0, "SO_RES") '"SO_RES"
        pcUpdate.Add("@RO_BMP_FLAG", OleDbType.Single, 0, "RO_BMP_FLAG") '"RO_BMP_FLAG"
        pcUpdate.Add("@RO_BMP_SED", OleDbType.Single, 0, "RO_BMP_SED") '"RO_BMP_SED"
        pcUpdate.Add("@RO_BMP_PP", OleDbType.Single, 0, "RO_BMP_PP") '"RO_BMP_PP"
        pcUpdate.Add("@RO_BMP_SP", OleDbType.Single, 0, "RO_BMP_SP") '"RO_BMP_SP"
        pcUpdate.Add("@RO_BMP_PN", OleDbType.Single, 0, "RO_BMP_PN") '"RO_BMP_PN"
        pcUpdate.Add("@RO_BMP_SN", OleDbType.Single, 0, "RO_BMP_SN") '"RO_BMP_SN"
        ' Salt parameters again follow SURQ, LATQ, GWQ, TILEQ with indices 1 to 10, the same order
        ' as the SET list above.
        pcUpdate.Add("@SALT1_SURQ", OleDbType.Single, 0, "SALT1_SURQ") '"SALT1_SURQ"
        pcUpdate.Add("@SALT2_SURQ", OleDbType.Single, 0, "SALT2_SURQ") '"SALT2_SURQ"
        pcUpdate.Add("@SALT3_SURQ", OleDbType.Single, 0, "SALT3_SURQ") '"SALT3_SURQ"
        pcUpdate.Add("@SALT4_SURQ", OleDbType.Single, 0, "SALT4_SURQ") '"SALT4_SURQ"
        pcUpdate.Add("@SALT5_SURQ", OleDbType.Single, 0, "SALT5_SURQ") '"SALT5_SURQ"
        pcUpdate.Add("@SALT6_SURQ", OleDbType.Single, 0, "SALT6_SURQ") '"SALT6_SURQ"
        pcUpdate.Add("@SALT7_SURQ", OleDbType.Single, 0, "SALT7_SURQ") '"SALT7_SURQ"
        pcUpdate.Add("@SALT8_SURQ", OleDbType.Single, 0, "SALT8_SURQ") '"SALT8_SURQ"
        pcUpdate.Add("@SALT9_SURQ", OleDbType.Single, 0, "SALT9_SURQ") '"SALT9_SURQ"
        pcUpdate.Add("@SALT10_SURQ", OleDbType.Single, 0, "SALT10_SURQ") '"SALT10_SURQ"
        pcUpdate.Add("@SALT1_LATQ", OleDbType.Single, 0, "SALT1_LATQ") '"SALT1_LATQ"
        pcUpdate.Add("@SALT2_LATQ", OleDbType.Single, 0, "SALT2_LATQ") '"SALT2_LATQ"
        pcUpdate.Add("@SALT3_LATQ", OleDbType.Single, 0, "SALT3_LATQ") '"SALT3_LATQ"
        pcUpdate.Add("@SALT4_LATQ", OleDbType.Single, 0, "SALT4_LATQ") '"SALT4_LATQ"
        pcUpdate.Add("@SALT5_LATQ", OleDbType.Single, 0, "SALT5_LATQ") '"SALT5_LATQ"
        pcUpdate.Add("@SALT6_LATQ", OleDbType.Single, 0, "SALT6_LATQ") '"SALT6_LATQ"
        pcUpdate.Add("@SALT7_LATQ", OleDbType.Single, 0, "SALT7_LATQ") '"SALT7_LATQ"
        pcUpdate.Add("@SALT8_LATQ", OleDbType.Single, 0, "SALT8_LATQ") '"SALT8_LATQ"
        pcUpdate.Add("@SALT9_LATQ", OleDbType.Single, 0, "SALT9_LATQ") '"SALT9_LATQ"
        pcUpdate.Add("@SALT10_LATQ", OleDbType.Single, 0, "SALT10_LATQ") '"SALT10_LATQ"
        pcUpdate.Add("@SALT1_GWQ", OleDbType.Single, 0, "SALT1_GWQ") '"SALT1_GWQ"
        pcUpdate.Add("@SALT2_GWQ", OleDbType.Single, 0, "SALT2_GWQ") '"SALT2_GWQ"
        pcUpdate.Add("@SALT3_GWQ", OleDbType.Single, 0, "SALT3_GWQ") '"SALT3_GWQ"
        pcUpdate.Add("@SALT4_GWQ", OleDbType.Single, 0, "SALT4_GWQ") '"SALT4_GWQ"
        pcUpdate.Add("@SALT5_GWQ", OleDbType.Single, 0, "SALT5_GWQ") '"SALT5_GWQ"
        pcUpdate.Add("@SALT6_GWQ", OleDbType.Single, 0, "SALT6_GWQ") '"SALT6_GWQ"
        pcUpdate.Add("@SALT7_GWQ", OleDbType.Single, 0, "SALT7_GWQ") '"SALT7_GWQ"
        pcUpdate.Add("@SALT8_GWQ", OleDbType.Single, 0, "SALT8_GWQ") '"SALT8_GWQ"
        pcUpdate.Add("@SALT9_GWQ", OleDbType.Single, 0, "SALT9_GWQ") '"SALT9_GWQ"
        pcUpdate.Add("@SALT10_GWQ", OleDbType.Single, 0, "SALT10_GWQ") '"SALT10_GWQ"
        pcUpdate.Add("@SALT1_TILEQ", OleDbType.Single, 0, "SALT1_TILEQ") '"SALT1_TILEQ"
        pcUpdate.Add("@SALT2_TILEQ", OleDbType.Single, 0, "SALT2_TILEQ") '"SALT2_TILEQ"
        pcUpdate.Add("@SALT3_TILEQ", OleDbType.Single, 0, "SALT3_TILEQ") '"SALT3_TILEQ"
        pcUpdate.Add("@SALT4_TILEQ", OleDbType.Single, 0, "SALT4_TILEQ") '"SALT4_TILEQ"
        pcUpdate.Add("@SALT5_TILEQ", OleDbType.Single, 0, "SALT5_TILEQ") '"SALT5_TILEQ"
        pcUpdate.Add("@SALT6_TILEQ", OleDbType.Single, 0, "SALT6_TILEQ") '"SALT6_TILEQ"
        pcUpdate.Add("@SALT7_TILEQ", OleDbType.Single, 0, "SALT7_TILEQ") '"SALT7_TILEQ"
        pcUpdate.Add("@SALT8_TILEQ", OleDbType.Single, 0, "SALT8_TILEQ") '"SALT8_TILEQ"
        pcUpdate.Add("@SALT9_TILEQ", OleDbType.Single, 0, "SALT9_TILEQ") '"SALT9_TILEQ"
        pcUpdate.Add("@SALT10_TILEQ", OleDbType.Single, 0, "SALT10_TILEQ") '"SALT10_TILEQ"

        ' Added last because WHERE holds the final placeholder in strUpdate. Example: a row loaded
        ' with OID 42 and then edited sends its new values for the SET list and 42 for this
        ' parameter, so only stored record 42 is matched.
        Dim prm As OleDbParameter = pcUpdate.Add("@OID", OleDbType.Integer, 0, "OID")
        ' Original replaces the default Current, so the WHERE clause matches the key as it was
        ' read from the database even if the OID cell in the DataRow was edited. With Current, a
        ' changed OID could match a different record or none at all. If no record is affected, the
        ' adapter raises a concurrency exception for that row.
        prm.SourceVersion = DataRowVersion.Original
    End Sub

    ''' <summary>
    ''' Sets adpSwat.DeleteCommand to remove the ops record for each DataRow the adapter finds in
    ''' the Deleted state, identified by OID alone.
    ''' </summary>
    Private Sub CreateDeleteCommand()
        ' Only OID is compared, so the deleted row's other column values play no part in finding
        ' the record to remove.
        strDelete = "DELETE OID FROM ops WHERE OID = @OID"

        ' Uses the shared connection like the other two commands. The delete reaches the database
        ' only when Update is called on the adapter, not at the moment the row is removed from the
        ' DataTable.
        adpSwat.DeleteCommand = New OleDbCommand(strDelete, EditorGlobals.cnSwatInput)

        'set the parameters for the command object
        pcDelete = adpSwat.DeleteCommand.Parameters

        ' A single parameter for the single placeholder, read from the OID column of the deleted
        ' row.
        Dim prm As OleDbParameter = pcDelete.Add("@OID", OleDbType.Integer, 0, "OID")
        ' A deleted DataRow has no Current version, so reading that version would throw; Original
        ' supplies the OID the row had when it was loaded. Example: deleting a row loaded with OID
        ' 7 sends 7 here and removes record 7.
        prm.SourceVersion = DataRowVersion.Original
    End Sub
#End Region

End Class
