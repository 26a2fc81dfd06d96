' Forwards a table-type request to the shared class loader in Mdl_Public.
Imports TaxBox.Z_Models
Imports ERP.Public
Module MVC_MDLS
    Public Function Load_Class(ByVal Noe_Table As MVC_Classes.Table_Type) As EMVC
        Return Mdl_Public.Load_Class(Noe_Table)
    End Function
End Module
