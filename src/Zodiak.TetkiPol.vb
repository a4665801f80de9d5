' Loads fixed number pairs into the shared two-column array tetkaPol for a sparse set of rows;
' tetkaPol must already be sized for row 146, or the first out-of-range assignment throws.
Partial Module Zodiak

    ''' <summary>
    ''' Only 18 rows are written, and rows in between keep their earlier contents.
    ''' </summary>
    Sub wczytajTetkiPol()

        ' Column 1 rises with the row, from 1 up to 151, while column 2 is 1880, 1890, 1893 or
        ' 1940.
        tetkaPol(1, 1) = 1
        tetkaPol(1, 2) = 1893
        tetkaPol(2, 1) = 29
        tetkaPol(2, 2) = 1893
        tetkaPol(3, 1) = 36
        tetkaPol(3, 2) = 1880
        tetkaPol(4, 1) = 39
        tetkaPol(4, 2) = 1880
        tetkaPol(5, 1) = 41
        tetkaPol(5, 2) = 1940
        tetkaPol(12, 1) = 42
        tetkaPol(12, 2) = 1880
        tetkaPol(13, 1) = 56
        tetkaPol(13, 2) = 1880
        tetkaPol(15, 1) = 65
        tetkaPol(15, 2) = 1880
        tetkaPol(17, 1) = 74
        tetkaPol(17, 2) = 1880
        tetkaPol(96, 1) = 82
        tetkaPol(96, 2) = 1880
        tetkaPol(137, 1) = 99
        tetkaPol(137, 2) = 1880
        tetkaPol(140, 1) = 113
        tetkaPol(140, 2) = 1880
        tetkaPol(141, 1) = 122
        tetkaPol(141, 2) = 1890
        tetkaPol(143, 1) = 132
        tetkaPol(143, 2) = 1880
        tetkaPol(145, 1) = 142
        tetkaPol(145, 2) = 1890
        tetkaPol(146, 1) = 151
        tetkaPol(146, 2) = 1880


    End Sub

End Module
