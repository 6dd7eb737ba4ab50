''' <summary>
''' The section and sort-by values are single-bit flags starting at 2, so bit value 1 is never used.
''' </summary>
Module Defs
    ' Section Constants
    Public Const K_SECTION_AIRFRAME = 2    ' Aircraft
    Public Const K_SECTION_ENG1 = 4    ' Engine 1
    Public Const K_SECTION_ENG2 = 8    ' Engine 2
    Public Const K_SECTION_ENG3 = 16    ' Engine 3
    Public Const K_SECTION_ENG4 = 32    ' Engine 4
    Public Const K_SECTION_PROP1 = 64    ' Propeller 1
    Public Const K_SECTION_PROP2 = 128    ' Propeller 2
    Public Const K_SECTION_PROP3 = 256    ' Propeller 3
    Public Const K_SECTION_PROP4 = 512    ' Propeller 4
    Public Const K_SECTION_APU = 1024   ' APU
    ''' <summary>
    ''' 2046 includes every section flag, K_SECTION_AIRFRAME (2) through K_SECTION_APU (1024); all
    ''' ten flags together add up to 2046.
    ''' </summary>
    Public Const K_SECTION_ALL = 2046   ' All

    Public Const K_SECTIONS_TOGETHER = 2
    Public Const K_SECTIONS_SEPARATE = 4

    ''' <summary>
    ''' Ascending and descending are distinct values, 2 and 4, not a boolean.
    ''' </summary>
    Public Const K_SORT_ORDER_ASCENDING = 2
    Public Const K_SORT_ORDER_DESCENDING = 4

    ' sorted by
    Public Const K_SORTBY_DESCRIPTION = 2
    Public Const K_SORTBY_TYPE = 4
    Public Const K_SORTBY_ATA = 8
    Public Const K_SORTBY_PARTNUM = 16
    Public Const K_SORTBY_SERIALNUM = 32
    Public Const K_SORTBY_TRACKEDBY = 64
    Public Const K_SORTBY_PROJECTEDDATE = 128
    Public Const K_SORTBY_DAYSREMAINING = 256
    Public Const K_SORTBY_LOCATION = 512
    Public Const K_SORTBY_COMMENTS = 1024
    Public Const K_SORTBY_LINENUM = 2048

End Module
