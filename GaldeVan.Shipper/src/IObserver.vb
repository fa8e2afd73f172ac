''' <summary>
''' A pane or dialog that observes the subject. Declared here so that the name does not bind to
''' System.IObserver(Of T).
''' </summary>
Public Interface IObserver
    Property Subject() As ISubject
End Interface
