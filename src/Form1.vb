

''' <summary>
''' Description of Form1.
''' </summary>
Public Partial Class Form1
	
    ''' <summary>
    ''' Same &amp;HFE (254) as CallingVariations.MB_ADD_OFFLINE, so keep both equal.
    ''' </summary>
    Public Const MB_ADD_OFFLINE = &HFE      ' Bus und Kanal nicht identifizierbar


       Public Sub New()
           ' Das Aufrufen der InitializeComponent-Funktion ist für den Designer erforderlich.
           InitializeComponent()

           ' Fügen Sie nach dem Aufruf von InitializeComponent Initialisierungscode hinzu.

       End Sub

   End Class
