' Names two kinds of trial limit, counted in days or runtime minutes.
Imports TELVIRIX
Namespace Global.Licensing
Friend Enum TrialLimitKind As Integer
    Trial_Days = 0
    Runtime_Minutes = 1
End Enum
End Namespace
