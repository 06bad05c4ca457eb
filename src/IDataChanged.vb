Option Strict On
Option Explicit On

''' <summary>
'''   ''' Hol die Information von der Geschäftogik Layer, ob Daten geändert worden sind.
''' </summary>
Public Interface IDataChanged

#Region "Properties"

   ''' <summary>
   ''' Hole die Information, oba Daten geändert worden sind.
   ''' </summary>
   ReadOnly Property DataChanged As Boolean

#End Region

End Interface
