''' <summary>
''' Each step screen implements this so the wizard can chain screens.
''' </summary>
Public Interface IFormNavigation
    'Return "" if there is no next form, therefore the next button should be disabled.
    Function GetNextFormName() As String

    'Saves all the data on current form to the database
    Sub SaveDataToDatabase()

End Interface
