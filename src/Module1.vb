''' <summary>
''' Holds module-wide references to the menu, game, end-mission and fail forms.
''' </summary>
Friend Module Module1
    Friend MenuForm As frmmenu
    Friend GameForm As frmgame
    Friend EndMissionForm As frmendmission
    Friend FailForm As frmfail
End Module
