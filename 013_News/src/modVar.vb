''' <summary>
''' Holds the single news store shared by the news setup form.
''' </summary>
Module modVar
	Friend cNewsDB As New clsNewsDB
End Module
