Namespace Mobile_Vehicle_Admin
''' <summary>
''' Module members are global, so every form reads and writes this same state.
''' </summary>
Module Config
    Public filepath As String

    'Base Units
    Public unit_distance As String
    Public unit_volume As String
    Public unit_fuelEconomy As String 'Calculated
    Public mileage_rate As String 'Calculated
    Public active_Vehicle As String

    'Edit
    Public editvehicle As Boolean = False
    Public activeEditID As String = ""
    Public active_EntryType As String = "0"

    'Trip Recorder
    Public lastActive_Vehicle As String = ""
    Public optionsNotSet As String = "0"

    Public Distance As String = ""
    Public Volume As String = ""
    ''' <summary>
    ''' Decimal literal keeps rate products exact, e.g. 100 × 0.36 = 36.00.
    ''' </summary>
    Public MileageRate As Decimal = 0.36D
    Public selection As String = ""

    'Other for File Saving
    Public shortfilename As String = ""

    Public CNpwInformation As String = "DB_PASSWORD_PLACEHOLDER"

    'Program folder, where config.mvc is kept
    Public AppPath As String = Application.StartupPath
End Module
End Namespace
