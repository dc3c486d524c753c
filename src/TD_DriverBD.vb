''' <summary>
''' Database driver codes 0 through 4, with each code repeated in its member name.
''' </summary>
Public Enum TD_DriverBD
    cr0SQLServer = 0
    cr1Oracle = 1
    cr2DB2 = 2
    cr3MySql = 3
    cr4PostgreSQL = 4
End Enum
