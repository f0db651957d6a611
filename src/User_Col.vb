''' <summary>
''' The columns of a user row, by position (column 0 is the numeric row ID; ID here is the
''' login name, the column the user selection screen looks users up by).
''' </summary>
Public Enum User_Col
    ID = 1
    Password = 2
    Card = 3
    Role = 4
    Level = 5
    CN_Name = 6
    Module_Enable = 7
    Module_Disp = 8
End Enum
