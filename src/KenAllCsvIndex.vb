''' <summary>
''' Column indexes 0–8 of a CSV row; Length is their count.
''' </summary>
Public Enum KenAllCsvIndex
    Id = 0
    OldZip = 1
    Zip = 2
    PrefKana = 3
    CityKana = 4
    TownKana = 5

    PrefName = 6
    CityName = 7
    TownName = 8
    Length = 9
End Enum
