''' <summary>
''' Flag constants for aircraft sections, section grouping, sort order and sort field. Each value is
''' a power of two starting at 2, so values within one group can be combined with Or and tested with
''' And; for example, K_SECTION_ENG1 Or K_SECTION_PROP1 gives 68, and 68 And K_SECTION_ENG1 is
''' nonzero.
''' </summary>
Module Defs

    Public Const K_SECTION_AIRFRAME = 2

    Public Const K_SECTION_ENG1 = 4
    Public Const K_SECTION_ENG2 = 8
    Public Const K_SECTION_ENG3 = 16
    Public Const K_SECTION_ENG4 = 32

    Public Const K_SECTION_PROP1 = 64
    Public Const K_SECTION_PROP2 = 128
    Public Const K_SECTION_PROP3 = 256
    Public Const K_SECTION_PROP4 = 512

    Public Const K_SECTION_APU = 1024

    ''' <summary>
    ''' This is the sum of the ten section flags, 2046. Because the flags share no bits, the sum
    ''' equals their Or, so K_SECTION_ALL And any section flag is nonzero.
    ''' </summary>
    Public Const K_SECTION_ALL = (K_SECTION_AIRFRAME + K_SECTION_ENG1 + K_SECTION_ENG2 + K_SECTION_ENG3 + K_SECTION_ENG4 + K_SECTION_PROP1 + K_SECTION_PROP2 + K_SECTION_PROP3 + K_SECTION_PROP4 + K_SECTION_APU)

    Public Const K_SECTIONS_TOGETHER = 2
    Public Const K_SECTIONS_SEPARATE = 4

    Public Const K_SORT_ORDER_ASCENDING = 2
    Public Const K_SORT_ORDER_DESCENDING = 4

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
