''' <summary>
''' Base of the program's models. The table types, categories and statuses, the column objects and
''' the SQL that the data layer runs come from ERP.Public.EMVC.
''' </summary>
Public Class MVC_Classes
    Inherits ERP.Public.EMVC
End Class
