Partial Public Class AlbatrosApp
#Region "Routine Albatros OLE"

    ''' <summary>
    ''' This writes sValore to the device slot numbered nDispositivo and retries after a pause
    ''' whenever the attempt throws. The value is passed to the slot unchanged, with no trimming,
    ''' length check or null check at this level. The function returns only after an attempt
    ''' completes without an exception, or when an exception escapes from the failure-path logging.
    ''' </summary>
    Public Function SettaDispositivoStringa(ByVal nDispositivo As Integer, ByVal sValore As String) As Boolean
        ' This initial value is never returned, because every pass through the loop resets ris
        ' before the Select runs.
        Dim ris As Boolean = False

        ' The loop is left only through Exit While, after an attempt with no exception. Every
        ' exception from the slot write leads back here through Continue While. The only other
        ' way out is an exception thrown inside the catch block itself.
        While True
            ' The success-path log has its own inner Try, so only an exception from the Select,
            ' that is, from a Value assignment, reaches the outer catch and causes a pause and
            ' retry. nDispositivo and sValore do not change between attempts, so each retry
            ' selects the same Case and writes the same value again.
            Try
                ' The flag is cleared at the start of every attempt, so the returned value
                ' reflects only the last attempt.
                ris = False
                ' Slots are numbered from 1 to 399, and each number maps to its own field
                ' DispositivoN. There is no Case Else. Zero, negative numbers and anything above
                ' 399 match nothing: no write happens, no exception is raised, ris stays False,
                ' and the loop exits on the first pass without any pause. A new slot needs both a
                ' field and a Case here.
                Select Case nDispositivo
                    ' Each DispositivoN below is the same field that ImpostaDispositivo and
                    ' SettaDispositivoDouble reach by reflection through GetField("Dispositivo" &
                    ' N), which with default flags finds only public fields. If a field is renamed
                    ' or made non-public, this Select can still compile while those two methods
                    ' return False for that number.
                    Case 1
                        ' Each Case assigns sValore to the Value of its own field and then marks
                        ' success. The 399 Cases differ only in the field they touch.
                        Dispositivo1.Value = sValore
                        ' This is set only after the assignment returns. If the setter throws,
                        ' this line is skipped and control goes to the catch, so True always means
                        ' the assignment in this attempt completed.
                        ris = True
                    Case 2
                        ' SettaDispositivoDouble assigns a Double to the Value of these same
                        ' fields, so for a given number both methods act on one device object.
                        Dispositivo2.Value = sValore
                        ris = True
                    Case 3
                        Dispositivo3.Value = sValore
                        ris = True
                    Case 4
                        Dispositivo4.Value = sValore
                        ris = True
                    Case 5
                        Dispositivo5.Value = sValore
                        ris = True
                    Case 6
                        Dispositivo6.Value = sValore
                        ris = True
                    Case 7
                        Dispositivo7.Value = sValore
                        ris = True
                    Case 8
                        Dispositivo8.Value = sValore
                        ris = True
                    Case 9
                        Dispositivo9.Value = sValore
                        ris = True
                    Case 10
                        Dispositivo10.Value = sValore
                        ris = True
                    Case 11
                        Dispositivo11.Value = sValore
                        ris = True
                    Case 12
                        Dispositivo12.Value = sValore
                        ris = True
                    Case 13
                        Dispositivo13.Value = sValore
                        ris = True
                    Case 14
                        Dispositivo14.Value = sValore
                        ris = True
                    Case 15
                        Dispositivo15.Value = sValore
                        ris = True
                    Case 16
                        Dispositivo16.Value = sValore
                        ris = True
                    Case 17
                        Dispositivo17.Value = sValore
                        ris = True
                    Case 18
                        Dispositivo18.Value = sValore
                        ris = True
                    Case 19
                        Dispositivo19.Value = sValore
                        ris = True
                    Case 20
                        Dispositivo20.Value = sValore
                        ris = True
                    Case 21
                        Dispositivo21.Value = sValore
                        ris = True
                    Case 22
                        Dispositivo22.Value = sValore
                        ris = True
                    Case 23
                        Dispositivo23.Value = sValore
                        ris = True
                    Case 24
                        Dispositivo24.Value = sValore
                        ris = True
                    Case 25
                        Dispositivo25.Value = sValore
                        ris = True
                    Case 26
                        Dispositivo26.Value = sValore
                        ris = True
                    Case 27
                        Dispositivo27.Value = sValore
                        ris = True
                    Case 28
                        Dispositivo28.Value = sValore
                        ris = True
                    Case 29
                        Dispositivo29.Value = sValore
                        ris = True
                    Case 30
                        Dispositivo30.Value = sValore
                        ris = True
                    Case 31
                        Dispositivo31.Value = sValore
                        ris = True
                    Case 32
                        Dispositivo32.Value = sValore
                        ris = True
                    Case 33
                        Dispositivo33.Value = sValore
                        ris = True
                    Case 34
                        Dispositivo34.Value = sValore
                        ris = True
                    Case 35
                        Dispositivo35.Value = sValore
                        ris = True
                    Case 36
                        Dispositivo36.Value = sValore
                        ris = True
                    Case 37
                        Dispositivo37.Value = sValore
                        ris = True
                    Case 38
                        Dispositivo38.Value = sValore
                        ris = True
                    Case 39
                        Dispositivo39.Value = sValore
                        ris = True
                    Case 40
                        Dispositivo40.Value = sValore
                        ris = True
                    Case 41
                        Dispositivo41.Value = sValore
                        ris = True
                    Case 42
                        Dispositivo42.Value = sValore
                        ris = True
                    Case 43
                        Dispositivo43.Value = sValore
                        ris = True
                    Case 44
                        Dispositivo44.Value = sValore
                        ris = True
                    Case 45
                        Dispositivo45.Value = sValore
                        ris = True
                    Case 46
                        Dispositivo46.Value = sValore
                        ris = True
                    Case 47
                        Dispositivo47.Value = sValore
                        ris = True
                    Case 48
                        Dispositivo48.Value = sValore
                        ris = True
                    Case 49
                        Dispositivo49.Value = sValore
                        ris = True
                    Case 50
                        Dispositivo50.Value = sValore
                        ris = True
                    Case 51
                        Dispositivo51.Value = sValore
                        ris = True
                    Case 52
                        Dispositivo52.Value = sValore
                        ris = True
                    Case 53
                        Dispositivo53.Value = sValore
                        ris = True
                    Case 54
                        Dispositivo54.Value = sValore
                        ris = True
                    Case 55
                        Dispositivo55.Value = sValore
                        ris = True
                    Case 56
                        Dispositivo56.Value = sValore
                        ris = True
                    Case 57
                        Dispositivo57.Value = sValore
                        ris = True
                    Case 58
                        Dispositivo58.Value = sValore
                        ris = True
                    Case 59
                        Dispositivo59.Value = sValore
                        ris = True
                    Case 60
                        Dispositivo60.Value = sValore
                        ris = True
                    Case 61
                        Dispositivo61.Value = sValore
                        ris = True
                    Case 62
                        Dispositivo62.Value = sValore
                        ris = True
                    Case 63
                        Dispositivo63.Value = sValore
                        ris = True
                    Case 64
                        Dispositivo64.Value = sValore
                        ris = True
                    Case 65
                        Dispositivo65.Value = sValore
                        ris = True
                    Case 66
                        Dispositivo66.Value = sValore
                        ris = True
                    Case 67
                        Dispositivo67.Value = sValore
                        ris = True
                    Case 68
                        Dispositivo68.Value = sValore
                        ris = True
                    Case 69
                        Dispositivo69.Value = sValore
                        ris = True
                    Case 70
                        Dispositivo70.Value = sValore
                        ris = True
                    Case 71
                        Dispositivo71.Value = sValore
                        ris = True
                    Case 72
                        Dispositivo72.Value = sValore
                        ris = True
                    Case 73
                        Dispositivo73.Value = sValore
                        ris = True
                    Case 74
                        Dispositivo74.Value = sValore
                        ris = True
                    Case 75
                        Dispositivo75.Value = sValore
                        ris = True
                    Case 76
                        Dispositivo76.Value = sValore
                        ris = True
                    Case 77
                        Dispositivo77.Value = sValore
                        ris = True
                    Case 78
                        Dispositivo78.Value = sValore
                        ris = True
                    Case 79
                        Dispositivo79.Value = sValore
                        ris = True
                    Case 80
                        Dispositivo80.Value = sValore
                        ris = True
                    Case 81
                        Dispositivo81.Value = sValore
                        ris = True
                    Case 82
                        Dispositivo82.Value = sValore
                        ris = True
                    Case 83
                        Dispositivo83.Value = sValore
                        ris = True
                    Case 84
                        Dispositivo84.Value = sValore
                        ris = True
                    Case 85
                        Dispositivo85.Value = sValore
                        ris = True
                    Case 86
                        Dispositivo86.Value = sValore
                        ris = True
                    Case 87
                        Dispositivo87.Value = sValore
                        ris = True
                    Case 88
                        Dispositivo88.Value = sValore
                        ris = True
                    Case 89
                        Dispositivo89.Value = sValore
                        ris = True
                    Case 90
                        Dispositivo90.Value = sValore
                        ris = True
                    Case 91
                        Dispositivo91.Value = sValore
                        ris = True
                    Case 92
                        Dispositivo92.Value = sValore
                        ris = True
                    Case 93
                        Dispositivo93.Value = sValore
                        ris = True
                    Case 94
                        Dispositivo94.Value = sValore
                        ris = True
                    Case 95
                        Dispositivo95.Value = sValore
                        ris = True
                    Case 96
                        Dispositivo96.Value = sValore
                        ris = True
                    Case 97
                        Dispositivo97.Value = sValore
                        ris = True
                    Case 98
                        Dispositivo98.Value = sValore
                        ris = True
                    Case 99
                        Dispositivo99.Value = sValore
                        ris = True
                    Case 100
                        Dispositivo100.Value = sValore
                        ris = True
                    Case 101
                        Dispositivo101.Value = sValore
                        ris = True
                    Case 102
                        Dispositivo102.Value = sValore
                        ris = True
                    Case 103
                        Dispositivo103.Value = sValore
                        ris = True
                    Case 104
                        Dispositivo104.Value = sValore
                        ris = True
                    Case 105
                        Dispositivo105.Value = sValore
                        ris = True
                    Case 106
                        Dispositivo106.Value = sValore
                        ris = True
                    Case 107
                        Dispositivo107.Value = sValore
                        ris = True
                    Case 108
                        Dispositivo108.Value = sValore
                        ris = True
                    Case 109
                        Dispositivo109.Value = sValore
                        ris = True
                    Case 110
                        Dispositivo110.Value = sValore
                        ris = True
                    Case 111
                        Dispositivo111.Value = sValore
                        ris = True
                    Case 112
                        Dispositivo112.Value = sValore
                        ris = True
                    Case 113
                        Dispositivo113.Value = sValore
                        ris = True
                    Case 114
                        Dispositivo114.Value = sValore
                        ris = True
                    Case 115
                        Dispositivo115.Value = sValore
                        ris = True
                    Case 116
                        Dispositivo116.Value = sValore
                        ris = True
                    Case 117
                        Dispositivo117.Value = sValore
                        ris = True
                    Case 118
                        Dispositivo118.Value = sValore
                        ris = True
                    Case 119
                        Dispositivo119.Value = sValore
                        ris = True
                    Case 120
                        Dispositivo120.Value = sValore
                        ris = True
                    Case 121
                        Dispositivo121.Value = sValore
                        ris = True
                    Case 122
                        Dispositivo122.Value = sValore
                        ris = True
                    Case 123
                        Dispositivo123.Value = sValore
                        ris = True
                    Case 124
                        Dispositivo124.Value = sValore
                        ris = True
                    Case 125
                        Dispositivo125.Value = sValore
                        ris = True
                    Case 126
                        Dispositivo126.Value = sValore
                        ris = True
                    Case 127
                        Dispositivo127.Value = sValore
                        ris = True
                    Case 128
                        Dispositivo128.Value = sValore
                        ris = True
                    Case 129
                        Dispositivo129.Value = sValore
                        ris = True
                    Case 130
                        Dispositivo130.Value = sValore
                        ris = True
                    Case 131
                        Dispositivo131.Value = sValore
                        ris = True
                    Case 132
                        Dispositivo132.Value = sValore
                        ris = True
                    Case 133
                        Dispositivo133.Value = sValore
                        ris = True
                    Case 134
                        Dispositivo134.Value = sValore
                        ris = True
                    Case 135
                        Dispositivo135.Value = sValore
                        ris = True
                    Case 136
                        Dispositivo136.Value = sValore
                        ris = True
                    Case 137
                        Dispositivo137.Value = sValore
                        ris = True
                    Case 138
                        Dispositivo138.Value = sValore
                        ris = True
                    Case 139
                        Dispositivo139.Value = sValore
                        ris = True
                    Case 140
                        Dispositivo140.Value = sValore
                        ris = True
                    Case 141
                        Dispositivo141.Value = sValore
                        ris = True
                    Case 142
                        Dispositivo142.Value = sValore
                        ris = True
                    Case 143
                        Dispositivo143.Value = sValore
                        ris = True
                    Case 144
                        Dispositivo144.Value = sValore
                        ris = True
                    Case 145
                        Dispositivo145.Value = sValore
                        ris = True
                    Case 146
                        Dispositivo146.Value = sValore
                        ris = True
                    Case 147
                        Dispositivo147.Value = sValore
                        ris = True
                    Case 148
                        Dispositivo148.Value = sValore
                        ris = True
                    Case 149
                        Dispositivo149.Value = sValore
                        ris = True
                    Case 150
                        Dispositivo150.Value = sValore
                        ris = True
                    Case 151
                        Dispositivo151.Value = sValore
                        ris = True
                    Case 152
                        Dispositivo152.Value = sValore
                        ris = True
                    Case 153
                        Dispositivo153.Value = sValore
                        ris = True
                    Case 154
                        Dispositivo154.Value = sValore
                        ris = True
                    Case 155
                        Dispositivo155.Value = sValore
                        ris = True
                    Case 156
                        Dispositivo156.Value = sValore
                        ris = True
                    Case 157
                        Dispositivo157.Value = sValore
                        ris = True
                    Case 158
                        Dispositivo158.Value = sValore
                        ris = True
                    Case 159
                        Dispositivo159.Value = sValore
                        ris = True
                    Case 160
                        Dispositivo160.Value = sValore
                        ris = True
                    Case 161
                        Dispositivo161.Value = sValore
                        ris = True
                    Case 162
                        Dispositivo162.Value = sValore
                        ris = True
                    Case 163
                        Dispositivo163.Value = sValore
                        ris = True
                    Case 164
                        Dispositivo164.Value = sValore
                        ris = True
                    Case 165
                        Dispositivo165.Value = sValore
                        ris = True
                    Case 166
                        Dispositivo166.Value = sValore
                        ris = True
                    Case 167
                        Dispositivo167.Value = sValore
                        ris = True
                    Case 168
                        Dispositivo168.Value = sValore
                        ris = True
                    Case 169
                        Dispositivo169.Value = sValore
                        ris = True
                    Case 170
                        Dispositivo170.Value = sValore
                        ris = True
                    Case 171
                        Dispositivo171.Value = sValore
                        ris = True
                    Case 172
                        Dispositivo172.Value = sValore
                        ris = True
                    Case 173
                        Dispositivo173.Value = sValore
                        ris = True
                    Case 174
                        Dispositivo174.Value = sValore
                        ris = True
                    Case 175
                        Dispositivo175.Value = sValore
                        ris = True
                    Case 176
                        Dispositivo176.Value = sValore
                        ris = True
                    Case 177
                        Dispositivo177.Value = sValore
                        ris = True
                    Case 178
                        Dispositivo178.Value = sValore
                        ris = True
                    Case 179
                        Dispositivo179.Value = sValore
                        ris = True
                    Case 180
                        Dispositivo180.Value = sValore
                        ris = True
                    Case 181
                        Dispositivo181.Value = sValore
                        ris = True
                    Case 182
                        Dispositivo182.Value = sValore
                        ris = True
                    Case 183
                        Dispositivo183.Value = sValore
                        ris = True
                    Case 184
                        Dispositivo184.Value = sValore
                        ris = True
                    Case 185
                        Dispositivo185.Value = sValore
                        ris = True
                    Case 186
                        Dispositivo186.Value = sValore
                        ris = True
                    Case 187
                        Dispositivo187.Value = sValore
                        ris = True
                    Case 188
                        Dispositivo188.Value = sValore
                        ris = True
                    Case 189
                        Dispositivo189.Value = sValore
                        ris = True
                    Case 190
                        Dispositivo190.Value = sValore
                        ris = True
                    Case 191
                        Dispositivo191.Value = sValore
                        ris = True
                    Case 192
                        Dispositivo192.Value = sValore
                        ris = True
                    Case 193
                        Dispositivo193.Value = sValore
                        ris = True
                    Case 194
                        Dispositivo194.Value = sValore
                        ris = True
                    Case 195
                        Dispositivo195.Value = sValore
                        ris = True
                    Case 196
                        Dispositivo196.Value = sValore
                        ris = True
                    Case 197
                        Dispositivo197.Value = sValore
                        ris = True
                    Case 198
                        Dispositivo198.Value = sValore
                        ris = True
                    Case 199
                        Dispositivo199.Value = sValore
                        ris = True
                    Case 200
                        Dispositivo200.Value = sValore
                        ris = True
                    Case 201
                        Dispositivo201.Value = sValore
                        ris = True
                    Case 202
                        Dispositivo202.Value = sValore
                        ris = True
                    Case 203
                        Dispositivo203.Value = sValore
                        ris = True
                    Case 204
                        Dispositivo204.Value = sValore
                        ris = True
                    Case 205
                        Dispositivo205.Value = sValore
                        ris = True
                    Case 206
                        Dispositivo206.Value = sValore
                        ris = True
                    Case 207
                        Dispositivo207.Value = sValore
                        ris = True
                    Case 208
                        Dispositivo208.Value = sValore
                        ris = True
                    Case 209
                        Dispositivo209.Value = sValore
                        ris = True
                    Case 210
                        Dispositivo210.Value = sValore
                        ris = True
                    Case 211
                        Dispositivo211.Value = sValore
                        ris = True
                    Case 212
                        Dispositivo212.Value = sValore
                        ris = True
                    Case 213
                        Dispositivo213.Value = sValore
                        ris = True
                    Case 214
                        Dispositivo214.Value = sValore
                        ris = True
                    Case 215
                        Dispositivo215.Value = sValore
                        ris = True
                    Case 216
                        Dispositivo216.Value = sValore
                        ris = True
                    Case 217
                        Dispositivo217.Value = sValore
                        ris = True
                    Case 218
                        Dispositivo218.Value = sValore
                        ris = True
                    Case 219
                        Dispositivo219.Value = sValore
                        ris = True
                    Case 220
                        Dispositivo220.Value = sValore
                        ris = True
                    Case 221
                        Dispositivo221.Value = sValore
                        ris = True
                    Case 222
                        Dispositivo222.Value = sValore
                        ris = True
                    Case 223
                        Dispositivo223.Value = sValore
                        ris = True
                    Case 224
                        Dispositivo224.Value = sValore
                        ris = True
                    Case 225
                        Dispositivo225.Value = sValore
                        ris = True
                    Case 226
                        Dispositivo226.Value = sValore
                        ris = True
                    Case 227
                        Dispositivo227.Value = sValore
                        ris = True
                    Case 228
                        Dispositivo228.Value = sValore
                        ris = True
                    Case 229
                        Dispositivo229.Value = sValore
                        ris = True
                    Case 230
                        Dispositivo230.Value = sValore
                        ris = True
                    Case 231
                        Dispositivo231.Value = sValore
                        ris = True
                    Case 232
                        Dispositivo232.Value = sValore
                        ris = True
                    Case 233
                        Dispositivo233.Value = sValore
                        ris = True
                    Case 234
                        Dispositivo234.Value = sValore
                        ris = True
                    Case 235
                        Dispositivo235.Value = sValore
                        ris = True
                    Case 236
                        Dispositivo236.Value = sValore
                        ris = True
                    Case 237
                        Dispositivo237.Value = sValore
                        ris = True
                    Case 238
                        Dispositivo238.Value = sValore
                        ris = True
                    Case 239
                        Dispositivo239.Value = sValore
                        ris = True
                    Case 240
                        Dispositivo240.Value = sValore
                        ris = True
                    Case 241
                        Dispositivo241.Value = sValore
                        ris = True
                    Case 242
                        Dispositivo242.Value = sValore
                        ris = True
                    Case 243
                        Dispositivo243.Value = sValore
                        ris = True
                    Case 244
                        Dispositivo244.Value = sValore
                        ris = True
                    Case 245
                        Dispositivo245.Value = sValore
                        ris = True
                    Case 246
                        Dispositivo246.Value = sValore
                        ris = True
                    Case 247
                        Dispositivo247.Value = sValore
                        ris = True
                    Case 248
                        Dispositivo248.Value = sValore
                        ris = True
                    Case 249
                        Dispositivo249.Value = sValore
                        ris = True
                    Case 250
                        Dispositivo250.Value = sValore
                        ris = True
                    Case 251
                        Dispositivo251.Value = sValore
                        ris = True
                    Case 252
                        Dispositivo252.Value = sValore
                        ris = True
                    Case 253
                        Dispositivo253.Value = sValore
                        ris = True
                    Case 254
                        Dispositivo254.Value = sValore
                        ris = True
                    Case 255
                        Dispositivo255.Value = sValore
                        ris = True
                    Case 256
                        Dispositivo256.Value = sValore
                        ris = True
                    Case 257
                        Dispositivo257.Value = sValore
                        ris = True
                    Case 258
                        Dispositivo258.Value = sValore
                        ris = True
                    Case 259
                        Dispositivo259.Value = sValore
                        ris = True
                    Case 260
                        Dispositivo260.Value = sValore
                        ris = True
                    Case 261
                        Dispositivo261.Value = sValore
                        ris = True
                    Case 262
                        Dispositivo262.Value = sValore
                        ris = True
                    Case 263
                        Dispositivo263.Value = sValore
                        ris = True
                    Case 264
                        Dispositivo264.Value = sValore
                        ris = True
                    Case 265
                        Dispositivo265.Value = sValore
                        ris = True
                    Case 266
                        Dispositivo266.Value = sValore
                        ris = True
                    Case 267
                        Dispositivo267.Value = sValore
                        ris = True
                    Case 268
                        Dispositivo268.Value = sValore
                        ris = True
                    Case 269
                        Dispositivo269.Value = sValore
                        ris = True
                    Case 270
                        Dispositivo270.Value = sValore
                        ris = True
                    Case 271
                        Dispositivo271.Value = sValore
                        ris = True
                    Case 272
                        Dispositivo272.Value = sValore
                        ris = True
                    Case 273
                        Dispositivo273.Value = sValore
                        ris = True
                    Case 274
                        Dispositivo274.Value = sValore
                        ris = True
                    Case 275
                        Dispositivo275.Value = sValore
                        ris = True
                    Case 276
                        Dispositivo276.Value = sValore
                        ris = True
                    Case 277
                        Dispositivo277.Value = sValore
                        ris = True
                    Case 278
                        Dispositivo278.Value = sValore
                        ris = True
                    Case 279
                        Dispositivo279.Value = sValore
                        ris = True
                    Case 280
                        Dispositivo280.Value = sValore
                        ris = True
                    Case 281
                        Dispositivo281.Value = sValore
                        ris = True
                    Case 282
                        Dispositivo282.Value = sValore
                        ris = True
                    Case 283
                        Dispositivo283.Value = sValore
                        ris = True
                    Case 284
                        Dispositivo284.Value = sValore
                        ris = True
                    Case 285
                        Dispositivo285.Value = sValore
                        ris = True
                    Case 286
                        Dispositivo286.Value = sValore
                        ris = True
                    Case 287
                        Dispositivo287.Value = sValore
                        ris = True
                    Case 288
                        Dispositivo288.Value = sValore
                        ris = True
                    Case 289
                        Dispositivo289.Value = sValore
                        ris = True
                    Case 290
                        Dispositivo290.Value = sValore
                        ris = True
                    Case 291
                        Dispositivo291.Value = sValore
                        ris = True
                    Case 292
                        Dispositivo292.Value = sValore
                        ris = True
                    Case 293
                        Dispositivo293.Value = sValore
                        ris = True
                    Case 294
                        Dispositivo294.Value = sValore
                        ris = True
                    Case 295
                        Dispositivo295.Value = sValore
                        ris = True
                    Case 296
                        Dispositivo296.Value = sValore
                        ris = True
                    Case 297
                        Dispositivo297.Value = sValore
                        ris = True
                    Case 298
                        Dispositivo298.Value = sValore
                        ris = True
                    Case 299
                        Dispositivo299.Value = sValore
                        ris = True
                    Case 300
                        Dispositivo300.Value = sValore
                        ris = True
                    Case 301
                        Dispositivo301.Value = sValore
                        ris = True
                    Case 302
                        Dispositivo302.Value = sValore
                        ris = True
                    Case 303
                        Dispositivo303.Value = sValore
                        ris = True
                    Case 304
                        Dispositivo304.Value = sValore
                        ris = True
                    Case 305
                        Dispositivo305.Value = sValore
                        ris = True
                    Case 306
                        Dispositivo306.Value = sValore
                        ris = True
                    Case 307
                        Dispositivo307.Value = sValore
                        ris = True
                    Case 308
                        Dispositivo308.Value = sValore
                        ris = True
                    Case 309
                        Dispositivo309.Value = sValore
                        ris = True
                    Case 310
                        Dispositivo310.Value = sValore
                        ris = True
                    Case 311
                        Dispositivo311.Value = sValore
                        ris = True
                    Case 312
                        Dispositivo312.Value = sValore
                        ris = True
                    Case 313
                        Dispositivo313.Value = sValore
                        ris = True
                    Case 314
                        Dispositivo314.Value = sValore
                        ris = True
                    Case 315
                        Dispositivo315.Value = sValore
                        ris = True
                    Case 316
                        Dispositivo316.Value = sValore
                        ris = True
                    Case 317
                        Dispositivo317.Value = sValore
                        ris = True
                    Case 318
                        Dispositivo318.Value = sValore
                        ris = True
                    Case 319
                        Dispositivo319.Value = sValore
                        ris = True
                    Case 320
                        Dispositivo320.Value = sValore
                        ris = True
                    Case 321
                        Dispositivo321.Value = sValore
                        ris = True
                    Case 322
                        Dispositivo322.Value = sValore
                        ris = True
                    Case 323
                        Dispositivo323.Value = sValore
                        ris = True
                    Case 324
                        Dispositivo324.Value = sValore
                        ris = True
                    Case 325
                        Dispositivo325.Value = sValore
                        ris = True
                    Case 326
                        Dispositivo326.Value = sValore
                        ris = True
                    Case 327
                        Dispositivo327.Value = sValore
                        ris = True
                    Case 328
                        Dispositivo328.Value = sValore
                        ris = True
                    Case 329
                        Dispositivo329.Value = sValore
                        ris = True
                    Case 330
                        Dispositivo330.Value = sValore
                        ris = True
                    Case 331
                        Dispositivo331.Value = sValore
                        ris = True
                    Case 332
                        Dispositivo332.Value = sValore
                        ris = True
                    Case 333
                        Dispositivo333.Value = sValore
                        ris = True
                    Case 334
                        Dispositivo334.Value = sValore
                        ris = True
                    Case 335
                        Dispositivo335.Value = sValore
                        ris = True
                    Case 336
                        Dispositivo336.Value = sValore
                        ris = True
                    Case 337
                        Dispositivo337.Value = sValore
                        ris = True
                    Case 338
                        Dispositivo338.Value = sValore
                        ris = True
                    Case 339
                        Dispositivo339.Value = sValore
                        ris = True
                    Case 340
                        Dispositivo340.Value = sValore
                        ris = True
                    Case 341
                        Dispositivo341.Value = sValore
                        ris = True
                    Case 342
                        Dispositivo342.Value = sValore
                        ris = True
                    Case 343
                        Dispositivo343.Value = sValore
                        ris = True
                    Case 344
                        Dispositivo344.Value = sValore
                        ris = True
                    Case 345
                        Dispositivo345.Value = sValore
                        ris = True
                    Case 346
                        Dispositivo346.Value = sValore
                        ris = True
                    Case 347
                        Dispositivo347.Value = sValore
                        ris = True
                    Case 348
                        Dispositivo348.Value = sValore
                        ris = True
                    Case 349
                        Dispositivo349.Value = sValore
                        ris = True
                    Case 350
                        Dispositivo350.Value = sValore
                        ris = True
                    Case 351
                        Dispositivo351.Value = sValore
                        ris = True
                    Case 352
                        Dispositivo352.Value = sValore
                        ris = True
                    Case 353
                        Dispositivo353.Value = sValore
                        ris = True
                    Case 354
                        Dispositivo354.Value = sValore
                        ris = True
                    Case 355
                        Dispositivo355.Value = sValore
                        ris = True
                    Case 356
                        Dispositivo356.Value = sValore
                        ris = True
                    Case 357
                        Dispositivo357.Value = sValore
                        ris = True
                    Case 358
                        Dispositivo358.Value = sValore
                        ris = True
                    Case 359
                        Dispositivo359.Value = sValore
                        ris = True
                    Case 360
                        Dispositivo360.Value = sValore
                        ris = True
                    Case 361
                        Dispositivo361.Value = sValore
                        ris = True
                    Case 362
                        Dispositivo362.Value = sValore
                        ris = True
                    Case 363
                        Dispositivo363.Value = sValore
                        ris = True
                    Case 364
                        Dispositivo364.Value = sValore
                        ris = True
                    Case 365
                        Dispositivo365.Value = sValore
                        ris = True
                    Case 366
                        Dispositivo366.Value = sValore
                        ris = True
                    Case 367
                        Dispositivo367.Value = sValore
                        ris = True
                    Case 368
                        Dispositivo368.Value = sValore
                        ris = True
                    Case 369
                        Dispositivo369.Value = sValore
                        ris = True
                    Case 370
                        Dispositivo370.Value = sValore
                        ris = True
                    Case 371
                        Dispositivo371.Value = sValore
                        ris = True
                    Case 372
                        Dispositivo372.Value = sValore
                        ris = True
                    Case 373
                        Dispositivo373.Value = sValore
                        ris = True
                    Case 374
                        Dispositivo374.Value = sValore
                        ris = True
                    Case 375
                        Dispositivo375.Value = sValore
                        ris = True
                    Case 376
                        Dispositivo376.Value = sValore
                        ris = True
                    Case 377
                        Dispositivo377.Value = sValore
                        ris = True
                    Case 378
                        Dispositivo378.Value = sValore
                        ris = True
                    Case 379
                        Dispositivo379.Value = sValore
                        ris = True
                    Case 380
                        Dispositivo380.Value = sValore
                        ris = True
                    Case 381
                        Dispositivo381.Value = sValore
                        ris = True
                    Case 382
                        Dispositivo382.Value = sValore
                        ris = True
                    Case 383
                        Dispositivo383.Value = sValore
                        ris = True
                    Case 384
                        Dispositivo384.Value = sValore
                        ris = True
                    Case 385
                        Dispositivo385.Value = sValore
                        ris = True
                    Case 386
                        Dispositivo386.Value = sValore
                        ris = True
                    Case 387
                        Dispositivo387.Value = sValore
                        ris = True
                    Case 388
                        Dispositivo388.Value = sValore
                        ris = True
                    Case 389
                        Dispositivo389.Value = sValore
                        ris = True
                    Case 390
                        Dispositivo390.Value = sValore
                        ris = True
                    Case 391
                        Dispositivo391.Value = sValore
                        ris = True
                    Case 392
                        Dispositivo392.Value = sValore
                        ris = True
                    Case 393
                        Dispositivo393.Value = sValore
                        ris = True
                    Case 394
                        Dispositivo394.Value = sValore
                        ris = True
                    Case 395
                        Dispositivo395.Value = sValore
                        ris = True
                    Case 396
                        Dispositivo396.Value = sValore
                        ris = True
                    Case 397
                        Dispositivo397.Value = sValore
                        ris = True
                    Case 398
                        Dispositivo398.Value = sValore
                        ris = True
                    ' This is the highest slot handled. Numbers above 399 match no Case and return
                    ' False without a write.
                    Case 399
                        ' The upper bound here matches the range ImpostaDispositivo and
                        ' SettaDispositivoDouble can resolve only as long as fields Dispositivo1
                        ' to Dispositivo399 exist and nothing higher does.
                        Dispositivo399.Value = sValore
                        ris = True
                End Select

                ' A log file that can't be written is passed over: the write to the slot has
                ' already completed and is not repeated.
                If AG_bDebug2 Then
                    ' The text is identical to the failure-path entry. If both AG_bDebug and
                    ' AG_bDebug2 are on, a single line cannot tell a completed write from a failed
                    ' one. Only the flag that was enabled tells them apart. The entry is also
                    ' written when nDispositivo matched no Case, because this sits after End
                    ' Select regardless of the outcome. DateTime.Now is read twice. The
                    ' millisecond field can therefore come from a slightly later instant than the
                    ' date-time text, and can even belong to the following second. A write to slot
                    ' 57 appends "<local date-time>;317;OLE SettaDispositivoStringa 57 - " plus CR
                    ' LF, with the date-time formatted by the current culture.
                    Try
                        ' The file is shared with ScriveDebug and SettaDispositivoDouble. Entries
                        ' from different methods are told apart only by the method name after
                        ' "OLE".
                        My.Computer.FileSystem.WriteAllText(AG_sFileDebug, System.DateTime.Now.ToString & ";" & System.DateTime.Now.Millisecond.ToString & ";OLE SettaDispositivoStringa " & nDispositivo.ToString & " - " & vbCrLf, True)
                    Catch
                    End Try
                End If

            Catch exc As Exception
                ' AG_bDebug gates logging of failed attempts. AG_bDebug2 gates the entry written
                ' after an attempt that did not throw. The two flags are independent, so either
                ' path can be logged without the other.
                If AG_bDebug Then
                    ' This write is outside the Try, so an exception thrown here leaves the
                    ' function instead of being retried. The pause and the next attempt are then
                    ' skipped. With AG_bDebug on, the file grows by one line per failed attempt
                    ' for as long as the retries last.
                    My.Computer.FileSystem.WriteAllText(AG_sFileDebug, System.DateTime.Now.ToString & ";" & System.DateTime.Now.Millisecond.ToString & ";OLE SettaDispositivoStringa " & nDispositivo.ToString & " - " & vbCrLf, True)
                End If
                ' The pause length is read from AG_nRitardo at each failure, so the current value
                ' of that field applies to every retry. The pause comes before the next attempt
                ' and never after a successful one.
                Ritardo(AG_nRitardo)
                ' There is no attempt counter. A slot write that throws on every attempt keeps the
                ' calling thread in this loop, alternating between the write and the pause, and
                ' the function never returns. Callers therefore never get False for a failed
                ' write, only for an unknown slot number.
                Continue While
            End Try
            ' This line is reached only when the whole Try body ran without an exception.
            ' Continue While in the catch skips it, so a failed attempt never falls through to here.
            Exit While
        End While
        ' After a normal exit, True means one of slots 1 to 399 was assigned during the last
        ' attempt. False means the number matched no Case. The initial False from the declaration
        ' is never what gets returned, because it is overwritten at the top of every attempt.
        Return ris
    End Function

#End Region

End Class
