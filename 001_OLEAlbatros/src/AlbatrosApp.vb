Imports System
Imports TpaSpa.CncBoardNet

Partial Public Class AlbatrosApp


#Region "Routine Albatros OLE"



   ''' <summary>
   ''' Sets the Value of the output field whose number is nDispositivo to nValore. Returns True when
   ''' the number is between 1 and 399 and the write completed without an exception. Any other
   ''' number, such as 0, a negative value or 400, returns False at once and is never retried. A
   ''' write that throws is retried after a pause with no limit on attempts, so the call does not
   ''' return until the device accepts the value or the log write in the Catch block throws. nValore
   ''' is passed to the device unchanged, with no range check here.
   ''' </summary>
   Public Function SettaDispositivo(ByVal nDispositivo As Integer, ByVal nValore As Integer) As Boolean
      ' Holds the result of the last pass only, and that is what Return hands back once Exit Do
      ' leaves the loop.
      Dim bRitorno As Boolean
      ' The loop has no exit condition, so Exit Do is the only way out. It runs
      ' only after a pass that threw nothing. Every exception caught below leads to another pass,
      ' so a device that keeps failing keeps the caller waiting indefinitely.
      Do
         ' Everything from the Select to Exit Do is inside the Try. An exception from the device
         ' write sends control to the Catch block and then to another pass.
         Try
            ' Reset on every pass so that a number with no matching Case reports False, even
            ' though that pass still leaves the loop normally.
            bRitorno = False
            ' Each number maps to the field with the same number, from Dispositivo1 to
            ' Dispositivo399. A number with no matching Case falls through End Select without an
            ' exception and without a retry. Adding an output above 399 needs its own Case here,
            ' or that number will return False without any error.
            Select Case nDispositivo
               ' VB compares nDispositivo with the Case values from the top and runs only the body
               ' of the first one that is equal, with no fall-through into the next Case. The list
               ' starts at 1, so 0 and every negative number skip the whole table. Nothing before
               ' the Select rejects them; they simply find no match.
               Case 1
                  ' If this assignment throws, control goes straight to the Catch block and the
                  ' next line does not run, so bRitorno stays False for this pass.
                  Dispositivo1.Value = nValore
                  ' Set only after the assignment has returned, so True means the device write
                  ' finished without an exception, not just that the number was recognised.
                  bRitorno = True
               ' The compiler does not check that a Case number matches the field written in its
               ' body. If Case 2 were edited to write Dispositivo3, a call for output 2 would
               ' change output 3 and still return True. Any edit to this table has to keep the two
               ' numbers equal by hand.
               Case 2
                  Dispositivo2.Value = nValore
                  bRitorno = True
               ' If the assignment below throws, control jumps straight to the outer Catch. The
               ' Select is not resumed, and no neighbouring Case such as 4 is tried. On the next
               ' pass the Select starts again from the top and lands on this same Case, because
               ' nDispositivo has not changed.
               Case 3
                  Dispositivo3.Value = nValore
                  bRitorno = True
               Case 4
                  Dispositivo4.Value = nValore
                  bRitorno = True
               Case 5
                  Dispositivo5.Value = nValore
                  bRitorno = True
               Case 6
                  Dispositivo6.Value = nValore
                  bRitorno = True
               Case 7
                  Dispositivo7.Value = nValore
                  bRitorno = True
               Case 8
                  Dispositivo8.Value = nValore
                  bRitorno = True
               Case 9
                  Dispositivo9.Value = nValore
                  bRitorno = True
               ' Matching compares Integer values exactly, not their text. So 10 reaches only this
               ' Case and never Case 1, and 100 reaches only Case 100. Example:
               ' SettaDispositivo(10, 1) writes 1 to Dispositivo10.Value and leaves Dispositivo1
               ' untouched.
               Case 10
                  Dispositivo10.Value = nValore
                  bRitorno = True
               Case 11
                  Dispositivo11.Value = nValore
                  bRitorno = True
               Case 12
                  ' Example: SettaDispositivo(12, 5) lands here, writes 5 to Dispositivo12.Value
                  ' and, if nothing throws, returns True.
                  Dispositivo12.Value = nValore
                  bRitorno = True
               Case 13
                  Dispositivo13.Value = nValore
                  bRitorno = True
               Case 14
                  Dispositivo14.Value = nValore
                  bRitorno = True
               Case 15
                  Dispositivo15.Value = nValore
                  bRitorno = True
               Case 16
                  Dispositivo16.Value = nValore
                  bRitorno = True
               Case 17
                  Dispositivo17.Value = nValore
                  bRitorno = True
               Case 18
                  Dispositivo18.Value = nValore
                  bRitorno = True
               Case 19
                  Dispositivo19.Value = nValore
                  bRitorno = True
               ' The parameter accepts any Integer, from -2147483648 to 2147483647. Values far
               ' outside 1 to 399 are compared with each Case like any other and match none, so a
               ' very large or very small number cannot cause an overflow in the Select. It just
               ' returns False after one pass.
               Case 20
                  Dispositivo20.Value = nValore
                  bRitorno = True
               Case 21
                  Dispositivo21.Value = nValore
                  bRitorno = True
               Case 22
                  Dispositivo22.Value = nValore
                  bRitorno = True
               Case 23
                  Dispositivo23.Value = nValore
                  bRitorno = True
               Case 24
                  Dispositivo24.Value = nValore
                  bRitorno = True
               Case 25
                  Dispositivo25.Value = nValore
                  bRitorno = True
               Case 26
                  Dispositivo26.Value = nValore
                  bRitorno = True
               Case 27
                  Dispositivo27.Value = nValore
                  bRitorno = True
               Case 28
                  Dispositivo28.Value = nValore
                  bRitorno = True
               Case 29
                  Dispositivo29.Value = nValore
                  bRitorno = True
               ' Comparing an Integer with an Integer constant cannot throw. Inside the Select, an
               ' exception can therefore come only from the assignment line of the Case that
               ' matched. That is why the outer Catch can treat every failure during the Select as
               ' a failed write to that one field.
               Case 30
                  Dispositivo30.Value = nValore
                  bRitorno = True
               Case 31
                  Dispositivo31.Value = nValore
                  bRitorno = True
               Case 32
                  Dispositivo32.Value = nValore
                  bRitorno = True
               Case 33
                  Dispositivo33.Value = nValore
                  bRitorno = True
               Case 34
                  Dispositivo34.Value = nValore
                  bRitorno = True
               Case 35
                  Dispositivo35.Value = nValore
                  bRitorno = True
               Case 36
                  Dispositivo36.Value = nValore
                  bRitorno = True
               Case 37
                  Dispositivo37.Value = nValore
                  bRitorno = True
               Case 38
                  Dispositivo38.Value = nValore
                  bRitorno = True
               Case 39
                  Dispositivo39.Value = nValore
                  bRitorno = True
               Case 40
                  Dispositivo40.Value = nValore
                  bRitorno = True
               Case 41
                  Dispositivo41.Value = nValore
                  bRitorno = True
               Case 42
                  Dispositivo42.Value = nValore
                  bRitorno = True
               Case 43
                  Dispositivo43.Value = nValore
                  bRitorno = True
               Case 44
                  Dispositivo44.Value = nValore
                  bRitorno = True
               Case 45
                  Dispositivo45.Value = nValore
                  bRitorno = True
               Case 46
                  Dispositivo46.Value = nValore
                  bRitorno = True
               Case 47
                  Dispositivo47.Value = nValore
                  bRitorno = True
               Case 48
                  Dispositivo48.Value = nValore
                  bRitorno = True
               Case 49
                  Dispositivo49.Value = nValore
                  bRitorno = True
               ' Every pass repeats the same work with the same arguments. Example: writing 3 to
               ' Dispositivo50.Value throws twice and then succeeds. The method then logs two
               ' failed attempts if AG_bDebug is on and pauses twice for AG_nRitardo. It assigns 3
               ' to this one field three times and returns True.
               Case 50
                  Dispositivo50.Value = nValore
                  bRitorno = True
               Case 51
                  Dispositivo51.Value = nValore
                  bRitorno = True
               Case 52
                  Dispositivo52.Value = nValore
                  bRitorno = True
               Case 53
                  Dispositivo53.Value = nValore
                  bRitorno = True
               Case 54
                  Dispositivo54.Value = nValore
                  bRitorno = True
               Case 55
                  Dispositivo55.Value = nValore
                  bRitorno = True
               Case 56
                  Dispositivo56.Value = nValore
                  bRitorno = True
               Case 57
                  Dispositivo57.Value = nValore
                  bRitorno = True
               Case 58
                  Dispositivo58.Value = nValore
                  bRitorno = True
               Case 59
                  Dispositivo59.Value = nValore
                  bRitorno = True
               Case 60
                  Dispositivo60.Value = nValore
                  bRitorno = True
               Case 61
                  Dispositivo61.Value = nValore
                  bRitorno = True
               Case 62
                  Dispositivo62.Value = nValore
                  bRitorno = True
               Case 63
                  Dispositivo63.Value = nValore
                  bRitorno = True
               Case 64
                  Dispositivo64.Value = nValore
                  bRitorno = True
               Case 65
                  Dispositivo65.Value = nValore
                  bRitorno = True
               Case 66
                  Dispositivo66.Value = nValore
                  bRitorno = True
               Case 67
                  Dispositivo67.Value = nValore
                  bRitorno = True
               Case 68
                  Dispositivo68.Value = nValore
                  bRitorno = True
               Case 69
                  Dispositivo69.Value = nValore
                  bRitorno = True
               Case 70
                  Dispositivo70.Value = nValore
                  bRitorno = True
               Case 71
                  Dispositivo71.Value = nValore
                  bRitorno = True
               Case 72
                  Dispositivo72.Value = nValore
                  bRitorno = True
               Case 73
                  Dispositivo73.Value = nValore
                  bRitorno = True
               Case 74
                  Dispositivo74.Value = nValore
                  bRitorno = True
               Case 75
                  Dispositivo75.Value = nValore
                  bRitorno = True
               Case 76
                  Dispositivo76.Value = nValore
                  bRitorno = True
               Case 77
                  Dispositivo77.Value = nValore
                  bRitorno = True
               Case 78
                  Dispositivo78.Value = nValore
                  bRitorno = True
               Case 79
                  Dispositivo79.Value = nValore
                  bRitorno = True
               Case 80
                  Dispositivo80.Value = nValore
                  bRitorno = True
               Case 81
                  Dispositivo81.Value = nValore
                  bRitorno = True
               Case 82
                  Dispositivo82.Value = nValore
                  bRitorno = True
               Case 83
                  Dispositivo83.Value = nValore
                  bRitorno = True
               Case 84
                  Dispositivo84.Value = nValore
                  bRitorno = True
               Case 85
                  Dispositivo85.Value = nValore
                  bRitorno = True
               Case 86
                  Dispositivo86.Value = nValore
                  bRitorno = True
               Case 87
                  Dispositivo87.Value = nValore
                  bRitorno = True
               Case 88
                  Dispositivo88.Value = nValore
                  bRitorno = True
               Case 89
                  Dispositivo89.Value = nValore
                  bRitorno = True
               Case 90
                  Dispositivo90.Value = nValore
                  bRitorno = True
               Case 91
                  Dispositivo91.Value = nValore
                  bRitorno = True
               Case 92
                  Dispositivo92.Value = nValore
                  bRitorno = True
               Case 93
                  Dispositivo93.Value = nValore
                  bRitorno = True
               Case 94
                  Dispositivo94.Value = nValore
                  bRitorno = True
               Case 95
                  Dispositivo95.Value = nValore
                  bRitorno = True
               Case 96
                  Dispositivo96.Value = nValore
                  bRitorno = True
               Case 97
                  Dispositivo97.Value = nValore
                  bRitorno = True
               Case 98
                  Dispositivo98.Value = nValore
                  bRitorno = True
               Case 99
                  Dispositivo99.Value = nValore
                  bRitorno = True
               ' Nothing after the assignment reads Value back or compares it with nValore. True
               ' rests only on the setter returning without an exception. A caller that needs to
               ' know what the output now holds must read it through other code.
               Case 100
                  Dispositivo100.Value = nValore
                  bRitorno = True
               Case 101
                  Dispositivo101.Value = nValore
                  bRitorno = True
               Case 102
                  Dispositivo102.Value = nValore
                  bRitorno = True
               Case 103
                  Dispositivo103.Value = nValore
                  bRitorno = True
               Case 104
                  Dispositivo104.Value = nValore
                  bRitorno = True
               Case 105
                  Dispositivo105.Value = nValore
                  bRitorno = True
               Case 106
                  Dispositivo106.Value = nValore
                  bRitorno = True
               Case 107
                  Dispositivo107.Value = nValore
                  bRitorno = True
               Case 108
                  Dispositivo108.Value = nValore
                  bRitorno = True
               Case 109
                  Dispositivo109.Value = nValore
                  bRitorno = True
               Case 110
                  Dispositivo110.Value = nValore
                  bRitorno = True
               Case 111
                  Dispositivo111.Value = nValore
                  bRitorno = True
               Case 112
                  Dispositivo112.Value = nValore
                  bRitorno = True
               Case 113
                  Dispositivo113.Value = nValore
                  bRitorno = True
               Case 114
                  Dispositivo114.Value = nValore
                  bRitorno = True
               Case 115
                  Dispositivo115.Value = nValore
                  bRitorno = True
               Case 116
                  Dispositivo116.Value = nValore
                  bRitorno = True
               Case 117
                  Dispositivo117.Value = nValore
                  bRitorno = True
               Case 118
                  Dispositivo118.Value = nValore
                  bRitorno = True
               Case 119
                  Dispositivo119.Value = nValore
                  bRitorno = True
               Case 120
                  Dispositivo120.Value = nValore
                  bRitorno = True
               Case 121
                  Dispositivo121.Value = nValore
                  bRitorno = True
               Case 122
                  Dispositivo122.Value = nValore
                  bRitorno = True
               Case 123
                  Dispositivo123.Value = nValore
                  bRitorno = True
               Case 124
                  Dispositivo124.Value = nValore
                  bRitorno = True
               Case 125
                  Dispositivo125.Value = nValore
                  bRitorno = True
               Case 126
                  Dispositivo126.Value = nValore
                  bRitorno = True
               Case 127
                  Dispositivo127.Value = nValore
                  bRitorno = True
               Case 128
                  Dispositivo128.Value = nValore
                  bRitorno = True
               Case 129
                  Dispositivo129.Value = nValore
                  bRitorno = True
               Case 130
                  Dispositivo130.Value = nValore
                  bRitorno = True
               Case 131
                  Dispositivo131.Value = nValore
                  bRitorno = True
               Case 132
                  Dispositivo132.Value = nValore
                  bRitorno = True
               Case 133
                  Dispositivo133.Value = nValore
                  bRitorno = True
               Case 134
                  Dispositivo134.Value = nValore
                  bRitorno = True
               Case 135
                  Dispositivo135.Value = nValore
                  bRitorno = True
               Case 136
                  Dispositivo136.Value = nValore
                  bRitorno = True
               Case 137
                  Dispositivo137.Value = nValore
                  bRitorno = True
               Case 138
                  Dispositivo138.Value = nValore
                  bRitorno = True
               Case 139
                  Dispositivo139.Value = nValore
                  bRitorno = True
               Case 140
                  Dispositivo140.Value = nValore
                  bRitorno = True
               Case 141
                  Dispositivo141.Value = nValore
                  bRitorno = True
               Case 142
                  Dispositivo142.Value = nValore
                  bRitorno = True
               Case 143
                  Dispositivo143.Value = nValore
                  bRitorno = True
               Case 144
                  Dispositivo144.Value = nValore
                  bRitorno = True
               Case 145
                  Dispositivo145.Value = nValore
                  bRitorno = True
               Case 146
                  Dispositivo146.Value = nValore
                  bRitorno = True
               Case 147
                  Dispositivo147.Value = nValore
                  bRitorno = True
               Case 148
                  Dispositivo148.Value = nValore
                  bRitorno = True
               Case 149
                  Dispositivo149.Value = nValore
                  bRitorno = True
               ' The outer Catch takes System.Exception, the base of every exception type. Any
               ' failure in the assignment is retried, not only one raised by the device. For
               ' example, if Dispositivo150 held Nothing, reaching its Value would raise a
               ' NullReferenceException. That exception would be caught, logged and retried in the
               ' same way, with nothing changing between passes.
               Case 150
                  Dispositivo150.Value = nValore
                  bRitorno = True
               Case 151
                  Dispositivo151.Value = nValore
                  bRitorno = True
               Case 152
                  Dispositivo152.Value = nValore
                  bRitorno = True
               Case 153
                  Dispositivo153.Value = nValore
                  bRitorno = True
               Case 154
                  Dispositivo154.Value = nValore
                  bRitorno = True
               Case 155
                  Dispositivo155.Value = nValore
                  bRitorno = True
               Case 156
                  Dispositivo156.Value = nValore
                  bRitorno = True
               Case 157
                  Dispositivo157.Value = nValore
                  bRitorno = True
               Case 158
                  Dispositivo158.Value = nValore
                  bRitorno = True
               Case 159
                  Dispositivo159.Value = nValore
                  bRitorno = True
               Case 160
                  Dispositivo160.Value = nValore
                  bRitorno = True
               Case 161
                  Dispositivo161.Value = nValore
                  bRitorno = True
               Case 162
                  Dispositivo162.Value = nValore
                  bRitorno = True
               Case 163
                  Dispositivo163.Value = nValore
                  bRitorno = True
               Case 164
                  Dispositivo164.Value = nValore
                  bRitorno = True
               Case 165
                  Dispositivo165.Value = nValore
                  bRitorno = True
               Case 166
                  Dispositivo166.Value = nValore
                  bRitorno = True
               Case 167
                  Dispositivo167.Value = nValore
                  bRitorno = True
               Case 168
                  Dispositivo168.Value = nValore
                  bRitorno = True
               Case 169
                  Dispositivo169.Value = nValore
                  bRitorno = True
               Case 170
                  Dispositivo170.Value = nValore
                  bRitorno = True
               Case 171
                  Dispositivo171.Value = nValore
                  bRitorno = True
               Case 172
                  Dispositivo172.Value = nValore
                  bRitorno = True
               Case 173
                  Dispositivo173.Value = nValore
                  bRitorno = True
               Case 174
                  Dispositivo174.Value = nValore
                  bRitorno = True
               Case 175
                  Dispositivo175.Value = nValore
                  bRitorno = True
               Case 176
                  Dispositivo176.Value = nValore
                  bRitorno = True
               Case 177
                  Dispositivo177.Value = nValore
                  bRitorno = True
               Case 178
                  Dispositivo178.Value = nValore
                  bRitorno = True
               Case 179
                  Dispositivo179.Value = nValore
                  bRitorno = True
               Case 180
                  Dispositivo180.Value = nValore
                  bRitorno = True
               Case 181
                  Dispositivo181.Value = nValore
                  bRitorno = True
               Case 182
                  Dispositivo182.Value = nValore
                  bRitorno = True
               Case 183
                  Dispositivo183.Value = nValore
                  bRitorno = True
               Case 184
                  Dispositivo184.Value = nValore
                  bRitorno = True
               Case 185
                  Dispositivo185.Value = nValore
                  bRitorno = True
               Case 186
                  Dispositivo186.Value = nValore
                  bRitorno = True
               Case 187
                  Dispositivo187.Value = nValore
                  bRitorno = True
               Case 188
                  Dispositivo188.Value = nValore
                  bRitorno = True
               Case 189
                  Dispositivo189.Value = nValore
                  bRitorno = True
               Case 190
                  Dispositivo190.Value = nValore
                  bRitorno = True
               Case 191
                  Dispositivo191.Value = nValore
                  bRitorno = True
               Case 192
                  Dispositivo192.Value = nValore
                  bRitorno = True
               Case 193
                  Dispositivo193.Value = nValore
                  bRitorno = True
               Case 194
                  Dispositivo194.Value = nValore
                  bRitorno = True
               Case 195
                  Dispositivo195.Value = nValore
                  bRitorno = True
               Case 196
                  Dispositivo196.Value = nValore
                  bRitorno = True
               Case 197
                  Dispositivo197.Value = nValore
                  bRitorno = True
               Case 198
                  Dispositivo198.Value = nValore
                  bRitorno = True
               Case 199
                  Dispositivo199.Value = nValore
                  bRitorno = True
               ' Removing a Case from the middle of the table causes no compile error and no
               ' runtime exception. That number would reach End Select with bRitorno still False,
               ' and the call would return False after a single pass. The range 1 to 399 holds
               ' only because every number in it has its own Case.
               Case 200
                  Dispositivo200.Value = nValore
                  bRitorno = True
               Case 201
                  Dispositivo201.Value = nValore
                  bRitorno = True
               Case 202
                  Dispositivo202.Value = nValore
                  bRitorno = True
               Case 203
                  Dispositivo203.Value = nValore
                  bRitorno = True
               Case 204
                  Dispositivo204.Value = nValore
                  bRitorno = True
               Case 205
                  Dispositivo205.Value = nValore
                  bRitorno = True
               Case 206
                  Dispositivo206.Value = nValore
                  bRitorno = True
               Case 207
                  Dispositivo207.Value = nValore
                  bRitorno = True
               Case 208
                  Dispositivo208.Value = nValore
                  bRitorno = True
               Case 209
                  Dispositivo209.Value = nValore
                  bRitorno = True
               Case 210
                  Dispositivo210.Value = nValore
                  bRitorno = True
               Case 211
                  Dispositivo211.Value = nValore
                  bRitorno = True
               Case 212
                  Dispositivo212.Value = nValore
                  bRitorno = True
               Case 213
                  Dispositivo213.Value = nValore
                  bRitorno = True
               Case 214
                  Dispositivo214.Value = nValore
                  bRitorno = True
               Case 215
                  Dispositivo215.Value = nValore
                  bRitorno = True
               Case 216
                  Dispositivo216.Value = nValore
                  bRitorno = True
               Case 217
                  Dispositivo217.Value = nValore
                  bRitorno = True
               Case 218
                  Dispositivo218.Value = nValore
                  bRitorno = True
               Case 219
                  Dispositivo219.Value = nValore
                  bRitorno = True
               Case 220
                  Dispositivo220.Value = nValore
                  bRitorno = True
               Case 221
                  Dispositivo221.Value = nValore
                  bRitorno = True
               Case 222
                  Dispositivo222.Value = nValore
                  bRitorno = True
               Case 223
                  Dispositivo223.Value = nValore
                  bRitorno = True
               Case 224
                  Dispositivo224.Value = nValore
                  bRitorno = True
               Case 225
                  Dispositivo225.Value = nValore
                  bRitorno = True
               Case 226
                  Dispositivo226.Value = nValore
                  bRitorno = True
               Case 227
                  Dispositivo227.Value = nValore
                  bRitorno = True
               Case 228
                  Dispositivo228.Value = nValore
                  bRitorno = True
               Case 229
                  Dispositivo229.Value = nValore
                  bRitorno = True
               Case 230
                  Dispositivo230.Value = nValore
                  bRitorno = True
               Case 231
                  Dispositivo231.Value = nValore
                  bRitorno = True
               Case 232
                  Dispositivo232.Value = nValore
                  bRitorno = True
               Case 233
                  Dispositivo233.Value = nValore
                  bRitorno = True
               Case 234
                  Dispositivo234.Value = nValore
                  bRitorno = True
               Case 235
                  Dispositivo235.Value = nValore
                  bRitorno = True
               Case 236
                  Dispositivo236.Value = nValore
                  bRitorno = True
               Case 237
                  Dispositivo237.Value = nValore
                  bRitorno = True
               Case 238
                  Dispositivo238.Value = nValore
                  bRitorno = True
               Case 239
                  Dispositivo239.Value = nValore
                  bRitorno = True
               Case 240
                  Dispositivo240.Value = nValore
                  bRitorno = True
               Case 241
                  Dispositivo241.Value = nValore
                  bRitorno = True
               Case 242
                  Dispositivo242.Value = nValore
                  bRitorno = True
               Case 243
                  Dispositivo243.Value = nValore
                  bRitorno = True
               Case 244
                  Dispositivo244.Value = nValore
                  bRitorno = True
               Case 245
                  Dispositivo245.Value = nValore
                  bRitorno = True
               Case 246
                  Dispositivo246.Value = nValore
                  bRitorno = True
               Case 247
                  Dispositivo247.Value = nValore
                  bRitorno = True
               Case 248
                  Dispositivo248.Value = nValore
                  bRitorno = True
               Case 249
                  Dispositivo249.Value = nValore
                  bRitorno = True
               ' One call reaches at most one Case, so it changes at most one output. Setting
               ' several outputs takes one call per output. Each call can wait through its own
               ' retries before the next one starts, because the method does not return while its
               ' write keeps throwing.
               Case 250
                  Dispositivo250.Value = nValore
                  bRitorno = True
               Case 251
                  Dispositivo251.Value = nValore
                  bRitorno = True
               Case 252
                  Dispositivo252.Value = nValore
                  bRitorno = True
               Case 253
                  Dispositivo253.Value = nValore
                  bRitorno = True
               Case 254
                  Dispositivo254.Value = nValore
                  bRitorno = True
               Case 255
                  Dispositivo255.Value = nValore
                  bRitorno = True
               Case 256
                  Dispositivo256.Value = nValore
                  bRitorno = True
               Case 257
                  Dispositivo257.Value = nValore
                  bRitorno = True
               Case 258
                  Dispositivo258.Value = nValore
                  bRitorno = True
               Case 259
                  Dispositivo259.Value = nValore
                  bRitorno = True
               Case 260
                  Dispositivo260.Value = nValore
                  bRitorno = True
               Case 261
                  Dispositivo261.Value = nValore
                  bRitorno = True
               Case 262
                  Dispositivo262.Value = nValore
                  bRitorno = True
               Case 263
                  Dispositivo263.Value = nValore
                  bRitorno = True
               Case 264
                  Dispositivo264.Value = nValore
                  bRitorno = True
               Case 265
                  Dispositivo265.Value = nValore
                  bRitorno = True
               Case 266
                  Dispositivo266.Value = nValore
                  bRitorno = True
               Case 267
                  Dispositivo267.Value = nValore
                  bRitorno = True
               Case 268
                  Dispositivo268.Value = nValore
                  bRitorno = True
               Case 269
                  Dispositivo269.Value = nValore
                  bRitorno = True
               Case 270
                  Dispositivo270.Value = nValore
                  bRitorno = True
               Case 271
                  Dispositivo271.Value = nValore
                  bRitorno = True
               Case 272
                  Dispositivo272.Value = nValore
                  bRitorno = True
               Case 273
                  Dispositivo273.Value = nValore
                  bRitorno = True
               Case 274
                  Dispositivo274.Value = nValore
                  bRitorno = True
               Case 275
                  Dispositivo275.Value = nValore
                  bRitorno = True
               Case 276
                  Dispositivo276.Value = nValore
                  bRitorno = True
               Case 277
                  Dispositivo277.Value = nValore
                  bRitorno = True
               Case 278
                  Dispositivo278.Value = nValore
                  bRitorno = True
               Case 279
                  Dispositivo279.Value = nValore
                  bRitorno = True
               Case 280
                  Dispositivo280.Value = nValore
                  bRitorno = True
               Case 281
                  Dispositivo281.Value = nValore
                  bRitorno = True
               Case 282
                  Dispositivo282.Value = nValore
                  bRitorno = True
               Case 283
                  Dispositivo283.Value = nValore
                  bRitorno = True
               Case 284
                  Dispositivo284.Value = nValore
                  bRitorno = True
               Case 285
                  Dispositivo285.Value = nValore
                  bRitorno = True
               Case 286
                  Dispositivo286.Value = nValore
                  bRitorno = True
               Case 287
                  Dispositivo287.Value = nValore
                  bRitorno = True
               Case 288
                  Dispositivo288.Value = nValore
                  bRitorno = True
               Case 289
                  Dispositivo289.Value = nValore
                  bRitorno = True
               Case 290
                  Dispositivo290.Value = nValore
                  bRitorno = True
               Case 291
                  Dispositivo291.Value = nValore
                  bRitorno = True
               Case 292
                  Dispositivo292.Value = nValore
                  bRitorno = True
               Case 293
                  Dispositivo293.Value = nValore
                  bRitorno = True
               Case 294
                  Dispositivo294.Value = nValore
                  bRitorno = True
               Case 295
                  Dispositivo295.Value = nValore
                  bRitorno = True
               Case 296
                  Dispositivo296.Value = nValore
                  bRitorno = True
               Case 297
                  Dispositivo297.Value = nValore
                  bRitorno = True
               Case 298
                  Dispositivo298.Value = nValore
                  bRitorno = True
               Case 299
                  Dispositivo299.Value = nValore
                  bRitorno = True
               ' Case values must stay unique across the table. If another Case with a number
               ' already used above were added further down, the earlier match would always be the
               ' one that runs. The later body would never be reached.
               Case 300
                  Dispositivo300.Value = nValore
                  bRitorno = True
               Case 301
                  Dispositivo301.Value = nValore
                  bRitorno = True
               Case 302
                  Dispositivo302.Value = nValore
                  bRitorno = True
               Case 303
                  Dispositivo303.Value = nValore
                  bRitorno = True
               Case 304
                  Dispositivo304.Value = nValore
                  bRitorno = True
               Case 305
                  Dispositivo305.Value = nValore
                  bRitorno = True
               Case 306
                  Dispositivo306.Value = nValore
                  bRitorno = True
               Case 307
                  Dispositivo307.Value = nValore
                  bRitorno = True
               Case 308
                  Dispositivo308.Value = nValore
                  bRitorno = True
               Case 309
                  Dispositivo309.Value = nValore
                  bRitorno = True
               Case 310
                  Dispositivo310.Value = nValore
                  bRitorno = True
               Case 311
                  Dispositivo311.Value = nValore
                  bRitorno = True
               Case 312
                  Dispositivo312.Value = nValore
                  bRitorno = True
               Case 313
                  Dispositivo313.Value = nValore
                  bRitorno = True
               Case 314
                  Dispositivo314.Value = nValore
                  bRitorno = True
               Case 315
                  Dispositivo315.Value = nValore
                  bRitorno = True
               Case 316
                  Dispositivo316.Value = nValore
                  bRitorno = True
               Case 317
                  Dispositivo317.Value = nValore
                  bRitorno = True
               Case 318
                  Dispositivo318.Value = nValore
                  bRitorno = True
               Case 319
                  Dispositivo319.Value = nValore
                  bRitorno = True
               Case 320
                  Dispositivo320.Value = nValore
                  bRitorno = True
               Case 321
                  Dispositivo321.Value = nValore
                  bRitorno = True
               Case 322
                  Dispositivo322.Value = nValore
                  bRitorno = True
               Case 323
                  Dispositivo323.Value = nValore
                  bRitorno = True
               Case 324
                  Dispositivo324.Value = nValore
                  bRitorno = True
               Case 325
                  Dispositivo325.Value = nValore
                  bRitorno = True
               Case 326
                  Dispositivo326.Value = nValore
                  bRitorno = True
               Case 327
                  Dispositivo327.Value = nValore
                  bRitorno = True
               Case 328
                  Dispositivo328.Value = nValore
                  bRitorno = True
               Case 329
                  Dispositivo329.Value = nValore
                  bRitorno = True
               Case 330
                  Dispositivo330.Value = nValore
                  bRitorno = True
               Case 331
                  Dispositivo331.Value = nValore
                  bRitorno = True
               Case 332
                  Dispositivo332.Value = nValore
                  bRitorno = True
               Case 333
                  Dispositivo333.Value = nValore
                  bRitorno = True
               Case 334
                  Dispositivo334.Value = nValore
                  bRitorno = True
               Case 335
                  Dispositivo335.Value = nValore
                  bRitorno = True
               Case 336
                  Dispositivo336.Value = nValore
                  bRitorno = True
               Case 337
                  Dispositivo337.Value = nValore
                  bRitorno = True
               Case 338
                  Dispositivo338.Value = nValore
                  bRitorno = True
               Case 339
                  Dispositivo339.Value = nValore
                  bRitorno = True
               Case 340
                  Dispositivo340.Value = nValore
                  bRitorno = True
               Case 341
                  Dispositivo341.Value = nValore
                  bRitorno = True
               Case 342
                  Dispositivo342.Value = nValore
                  bRitorno = True
               Case 343
                  Dispositivo343.Value = nValore
                  bRitorno = True
               Case 344
                  Dispositivo344.Value = nValore
                  bRitorno = True
               Case 345
                  Dispositivo345.Value = nValore
                  bRitorno = True
               Case 346
                  Dispositivo346.Value = nValore
                  bRitorno = True
               Case 347
                  Dispositivo347.Value = nValore
                  bRitorno = True
               Case 348
                  Dispositivo348.Value = nValore
                  bRitorno = True
               Case 349
                  Dispositivo349.Value = nValore
                  bRitorno = True
               ' Example with a value the method does not check: SettaDispositivo(350, -1) passes
               ' -1 straight to Dispositivo350.Value. If the setter accepts it, the call returns
               ' True. If the setter throws, the same -1 is written again on every retry, because
               ' nValore is a ByVal copy that nothing in the loop changes.
               Case 350
                  Dispositivo350.Value = nValore
                  bRitorno = True
               Case 351
                  Dispositivo351.Value = nValore
                  bRitorno = True
               Case 352
                  Dispositivo352.Value = nValore
                  bRitorno = True
               Case 353
                  Dispositivo353.Value = nValore
                  bRitorno = True
               Case 354
                  Dispositivo354.Value = nValore
                  bRitorno = True
               Case 355
                  Dispositivo355.Value = nValore
                  bRitorno = True
               Case 356
                  Dispositivo356.Value = nValore
                  bRitorno = True
               Case 357
                  Dispositivo357.Value = nValore
                  bRitorno = True
               Case 358
                  Dispositivo358.Value = nValore
                  bRitorno = True
               Case 359
                  Dispositivo359.Value = nValore
                  bRitorno = True
               Case 360
                  Dispositivo360.Value = nValore
                  bRitorno = True
               Case 361
                  Dispositivo361.Value = nValore
                  bRitorno = True
               Case 362
                  Dispositivo362.Value = nValore
                  bRitorno = True
               Case 363
                  Dispositivo363.Value = nValore
                  bRitorno = True
               Case 364
                  Dispositivo364.Value = nValore
                  bRitorno = True
               Case 365
                  Dispositivo365.Value = nValore
                  bRitorno = True
               Case 366
                  Dispositivo366.Value = nValore
                  bRitorno = True
               Case 367
                  Dispositivo367.Value = nValore
                  bRitorno = True
               Case 368
                  Dispositivo368.Value = nValore
                  bRitorno = True
               Case 369
                  Dispositivo369.Value = nValore
                  bRitorno = True
               Case 370
                  Dispositivo370.Value = nValore
                  bRitorno = True
               Case 371
                  Dispositivo371.Value = nValore
                  bRitorno = True
               Case 372
                  Dispositivo372.Value = nValore
                  bRitorno = True
               Case 373
                  Dispositivo373.Value = nValore
                  bRitorno = True
               Case 374
                  Dispositivo374.Value = nValore
                  bRitorno = True
               Case 375
                  Dispositivo375.Value = nValore
                  bRitorno = True
               Case 376
                  Dispositivo376.Value = nValore
                  bRitorno = True
               Case 377
                  Dispositivo377.Value = nValore
                  bRitorno = True
               Case 378
                  Dispositivo378.Value = nValore
                  bRitorno = True
               Case 379
                  Dispositivo379.Value = nValore
                  bRitorno = True
               Case 380
                  Dispositivo380.Value = nValore
                  bRitorno = True
               Case 381
                  Dispositivo381.Value = nValore
                  bRitorno = True
               Case 382
                  Dispositivo382.Value = nValore
                  bRitorno = True
               Case 383
                  Dispositivo383.Value = nValore
                  bRitorno = True
               Case 384
                  Dispositivo384.Value = nValore
                  bRitorno = True
               Case 385
                  Dispositivo385.Value = nValore
                  bRitorno = True
               Case 386
                  Dispositivo386.Value = nValore
                  bRitorno = True
               Case 387
                  Dispositivo387.Value = nValore
                  bRitorno = True
               Case 388
                  Dispositivo388.Value = nValore
                  bRitorno = True
               Case 389
                  Dispositivo389.Value = nValore
                  bRitorno = True
               Case 390
                  Dispositivo390.Value = nValore
                  bRitorno = True
               Case 391
                  Dispositivo391.Value = nValore
                  bRitorno = True
               Case 392
                  Dispositivo392.Value = nValore
                  bRitorno = True
               Case 393
                  Dispositivo393.Value = nValore
                  bRitorno = True
               Case 394
                  Dispositivo394.Value = nValore
                  bRitorno = True
               Case 395
                  Dispositivo395.Value = nValore
                  bRitorno = True
               Case 396
                  Dispositivo396.Value = nValore
                  bRitorno = True
               Case 397
                  Dispositivo397.Value = nValore
                  bRitorno = True
               ' Boundary example: SettaDispositivo(398, 0) and SettaDispositivo(399, 0) each
               ' reach their own Case. SettaDispositivo(400, 0) skips every Case, still runs the
               ' logging after End Select when AG_bDebug2 is on, and returns False after one pass.
               ' A logged line under AG_bDebug2 therefore does not prove that any field was
               ' written.
               Case 398
                  Dispositivo398.Value = nValore
                  bRitorno = True
               ' Upper end of the accepted range; numbers from 400 upward have no Case and return
               ' False.
               Case 399
                  ' Dispositivo399 is the last field in the table. A new output, for example 400,
                  ' needs its own Case placed after the next line and before End Select. It should
                  ' follow the same two-line body, with a field under the matching name in the
                  ' class.
                  Dispositivo399.Value = nValore
                  bRitorno = True
            End Select
            ' A successful pass is logged under AG_bDebug2 and a failed attempt under AG_bDebug,
            ' so each flag turns on one kind of line by itself. The two lines have the same text
            ' and appear the same in the file. The line holds the output number but not nValore
            ' and not the exception message. Now is read twice, so the milliseconds can come from
            ' a slightly later moment than the date and time before them. For output 12, the
            ' appended text is the date and time, a semicolon, the milliseconds, then ";OLE
            ' SettaDispositivo 12 - " and a line break. A log file that can't be written is
            ' passed over: the device write has already completed and is not repeated.
            If AG_bDebug2 = True Then
               ' The bare Catch with an empty body swallows any exception from the log write.
               ' Without this inner Try, a failed append would reach the outer Catch, which treats
               ' it like a failed device write. That Catch would pause and run the Select again,
               ' assigning the same value to the same field a second time.
               Try
                  ' WriteAllText with True as its last argument appends to AG_sFileDebug and
                  ' creates the file if it does not exist. Now.ToString follows the current
                  ' culture's date and time format, so that part of the line differs between
                  ' machines with different regional settings. Millisecond is a number from 0 to
                  ' 999 written without padding. For example, 7 ms appears as "7" and 45 ms as
                  ' "45", so lines do not line up in fixed columns.
                  My.Computer.FileSystem.WriteAllText(AG_sFileDebug, Now.ToString & ";" & Now.Millisecond.ToString & ";OLE SettaDispositivo " & nDispositivo.ToString & " - " & vbCrLf, True)
               Catch
               End Try
            End If
            ' Reached both after a successful write and for a number with no matching Case. It is
            ' the only exit from the loop, and it is skipped whenever anything above it throws.
            Exit Do
         Catch ex As System.Exception
            ' This write is in the Catch block, outside the protection of its own Try. If it
            ' throws, the exception leaves the method with no pause and no further pass. With
            ' AG_bDebug on, each failed attempt adds one line, so a device that keeps failing
            ' keeps growing the file until a write succeeds.
            If AG_bDebug = True Then My.Computer.FileSystem.WriteAllText(AG_sFileDebug, Now.ToString & ";" & Now.Millisecond.ToString & ";OLE SettaDispositivo " & nDispositivo.ToString & " - " & vbCrLf, True)
            ' Pauses between attempts so a failing device is not hit again at once. The same
            ' AG_nRitardo is used on every retry, and the wait does not grow however many attempts
            ' have failed.
            Ritardo(AG_nRitardo)
         End Try
      Loop
      ' Only reached through Exit Do. False here always means the number had no matching Case,
      ' never that the device rejected the value, because a rejected write never reaches this
      ' line.
      Return bRitorno
   End Function

#End Region


End Class
