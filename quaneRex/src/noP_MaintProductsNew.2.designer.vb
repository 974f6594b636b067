Partial Class noP_MaintProductsNew
    Inherits quaneRex.frmCommon

End Class
