Partial Class frmMDI
    Inherits quaneRex.frmCommon

End Class
