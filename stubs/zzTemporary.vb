' TEMPORARY while the editor forms are brought into the build (one line each is removed by its issue).
Partial Class frmBsnEdit : Inherits Form : End Class
Partial Class frmCropEdit : Inherits Form : End Class
Class frmLookUpOVN : Inherits Form : End Class
Class frmLookUpSCS : Inherits Form : End Class
Partial Class frmWgnEdit : Inherits Form : End Class
Partial Class frmResEdit : Inherits Form : End Class
Partial Class frmOpsEdit : Inherits Form : End Class
Class frmAddOps : Inherits Form : End Class
Partial Class frmSnowEdit : Inherits Form : End Class
Namespace Global.Scripting
    Class Dictionary : End Class
    Class FileSystemObject
        Function FileExists(p) As Boolean : End Function
        Function FolderExists(p) As Boolean : End Function
        Sub CreateFolder(p) : End Sub
        Sub DeleteFolder(p, Optional f = False) : End Sub
    End Class
    Class FileSystemObjectClass : Inherits FileSystemObject : End Class
End Namespace
