' TEMPORARY while the editor forms are brought into the build (one line each is removed by its issue).
Partial Class frmCropEdit : Inherits Form : End Class
Class frmLookUpOVN : Inherits Form : End Class
Class frmLookUpSCS : Inherits Form : End Class
