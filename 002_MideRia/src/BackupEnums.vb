Option Strict Off
Option Explicit On

' Codes written into BackupSet.Type and BackupSet.Status.
Public Enum BackupFileType
    BackupOnUpdate = 1 ' a file
End Enum

Public Enum Status
    Selected = 1 ' WILDCARDS rows are exclusions; Status 1 is excluded, 2 included
End Enum
