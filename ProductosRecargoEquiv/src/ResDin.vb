' ResDin: the fixed values frmPrincipal reads by name, written from its callers: the names of the
' two installations it tells apart by their connection string (frmPrincipal.New), the user text
' and version it hands to Utilidades1, and the licence type that means expired.
Friend Module ResDin

    Public ReadOnly Sondeos As String = "SELVINO"
    Public ReadOnly Sondeos_dranorix As String = "SYLALIX"
    Public ReadOnly cadena_Us As String = ""
    Public ReadOnly version As String = GetType(ResDin).Assembly.GetName().Version.ToString()
    Public ReadOnly tol As String = Utilidades.Utilidades1.LicenciaCaducada

End Module
