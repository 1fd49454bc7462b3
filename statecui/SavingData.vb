''' <summary>
''' "Saving data" splash shown while an editor writes its file; the same shape as LoadingData. All
''' layout, the wait cursor and the hidden control box are set in InitializeComponent.
''' </summary>
Friend Class SavingData

End Class
