Option Explicit On

Public Class NotifyAlbatros
	'VARIABILI BLOCCO
       Public Event Sincronize()

       Public AG_nNotifica As Long
       Public AG_sValoreNotifica1 As String
       Public AG_sValoreNotifica2 As String

       ''' <summary>
       ''' Dati is indexed late-bound as a two-dimensional array; only column 6 of row 0 is read.
       ''' </summary>
       Public Sub OnBlockChange(ByVal Dati As Object)
           ' Set AG_nNotifica first; values other than 1 or 2 store nothing and raise no
           ' Sincronize.
           Select Case AG_nNotifica
               Case 1
                   AG_sValoreNotifica1 = Dati(0, 6).ToString
                   RaiseEvent Sincronize()
               Case 2
                   AG_sValoreNotifica2 = Dati(0, 6).ToString
                   RaiseEvent Sincronize()
               Case Else
           End Select
       End Sub
   End Class
