''' <summary>
''' Declares plain data only: two structures that group fields and two enums of named choices, with
''' no logic or shared state.
''' </summary>
Public Structure Dongle_Daten
    Dim ProductCode As Integer
    Dim ablaufdatum As Date
    Dim FeatureMap As Long
End Structure

Public Structure Gegenbuchung
    Dim datum As Date
    Dim dauer As Integer
End Structure

Public Enum ButtonArt
    Bestätigen
    Ablehnen
    Zurückziehen
End Enum

''' <summary>
''' Members get implicit values 0 to 7 in declaration order, so reordering them changes their
''' underlying integers.
''' </summary>
Public Enum View
    day
    workweek
    week
    einzelnachweis
    chart
    grid
    dayview
    gantt
End Enum
