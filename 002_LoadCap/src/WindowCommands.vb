' Declares named command identifier constants, a four-value IconStep enumeration, and
' SyncWindowIcon, which gives a form the application icon. The icon is loaded on first use from a
' file in the startup folder and cached in a private field, and every later call reuses that one
' Icon object. If the file is absent or cannot be loaded, the cache stays empty and the next call
' tries again. The constants are plain numbers, and a few share a value under different names.
Option Strict On
Option Explicit On

Imports System.IO

Module WindowCommands

    ''' <summary>
    ''' Members have explicit values 0 to 3, so converting to or from an integer maps Step0 to 0
    ''' through Step3 to 3.
    ''' </summary>
    Public Enum IconStep
        Step0 = 0
        Step1 = 1
        Step2 = 2
        Step3 = 3
    End Enum

    ''' <summary>
    ''' Values are not sequential and not sorted, and blank lines only group them. Code that tests
    ''' commands should compare against the named constant rather than assume numeric ranges.
    ''' </summary>
    Public Const Command98 As Short = 98
    Public Const Command97 As Short = 97
    Public Const Command100 As Short = 100
    Public Const Command101 As Short = 101
    Public Const Command102 As Short = 102
    Public Const Command103 As Short = 103
    Public Const Command104 As Short = 104
    Public Const Command110 As Short = 110
    Public Const Command155 As Short = 155
    Public Const Command233 As Short = 233

    Public Const Command156 As Short = 156
    Public Const Command234 As Short = 234

    Public Const Command157 As Short = 157
    Public Const Command236 As Short = 236
    Public Const Command237 As Short = 237
    Public Const Command238 As Short = 238
    Public Const Command96 As Short = 96
    Public Const Command1114 As Short = 1114
    Public Const Command1115 As Short = 1115

    Public Const Command239 As Short = 239
    Public Const Command240 As Short = 240
    Public Const Command1002 As Short = 1002
    Public Const Command1020 As Short = 1020
    Public Const Command1057 As Short = 1057
    Public Const Command1058 As Short = 1058

    Public Const Command159 As Short = 159
    Public Const Command845 As Short = 845
    Public Const Command158 As Short = 158

    Public Const Command160 As Short = 160
    Public Const Command212 As Short = 212
    Public Const Command213 As Short = 213
    ''' <summary>
    ''' Mixed ID_ and CommandNNN names share one numbering; 214 sits between Command213 and
    ''' Command215.
    ''' </summary>
    Public Const ID_LC_CONS_1D As Short = 214
    Public Const Command215 As Short = 215
    Public Const Command216 As Short = 216
    Public Const Command217 As Short = 217
    Public Const Command218 As Short = 218

    Public Const Command241 As Short = 241
    Public Const Command242 As Short = 242
    Public Const Command243 As Short = 243
    Public Const Command841 As Short = 841
    Public Const Command244 As Short = 244
    Public Const Command245 As Short = 245
    Public Const Command246 As Short = 246
    Public Const Command247 As Short = 247
    Public Const Command248 As Short = 248
    Public Const Command249 As Short = 249
    Public Const Command251 As Short = 251
    Public Const Command252 As Short = 252
    Public Const Command253 As Short = 253
    Public Const ID_LC_GRAFICI_DELTAS As Short = 254
    Public Const Command255 As Short = 255
    Public Const Command256 As Short = 256
    Public Const Command257 As Short = 257
    ''' <summary>
    ''' Command257Alt has the same value as Command257, so in a Select Case over command values only
    ''' the first Case matching 257 runs.
    ''' </summary>
    Public Const Command257Alt As Short = 257
    Public Const Command258 As Short = 258
    Public Const Command701 As Short = 701
    ''' <summary>
    ''' The value 695 does not follow the surrounding numbers, so a constant's position in this list
    ''' says nothing about its value.
    ''' </summary>
    Public Const ID_LC_GRAFICI_EDOMETRICI_DEFAULT As Short = 695
    Public Const Command1125 As Short = 1125
    Public Const Command1126 As Short = 1126
    Public Const Command1129 As Short = 1129
    Public Const Command1130 As Short = 1130

    Public Const Command259 As Short = 259
    Public Const Command260 As Short = 260
    Public Const Command959 As Short = 959
    Public Const Command1043 As Short = 1043

    Public Const Command710 As Short = 710
    Public Const Command592 As Short = 592
    Public Const Command591 As Short = 591
    Public Const Command1044 As Short = 1044
    Public Const Command1045 As Short = 1045
    Public Const Command262 As Short = 262
    Public Const Command263 As Short = 263
    Public Const Command264 As Short = 264
    Public Const Command983 As Short = 983
    Public Const Command265 As Short = 265
    Public Const Command782 As Short = 782

    Public Const Command267 As Short = 267
    Public Const Command268 As Short = 268

    Public Const Command399 As Short = 399
    Public Const Command400 As Short = 400
    Public Const Command401 As Short = 401

    Public Const Command393 As Short = 393
    Public Const Command394 As Short = 394
    Public Const Command395 As Short = 395
    Public Const ID_OPZ_ALTERNATE As Short = 849
    Public Const Command269 As Short = 269
    Public Const Command270 As Short = 270
    Public Const Command271 As Short = 271
    Public Const Command272 As Short = 272
    Public Const Command846 As Short = 846
    Public Const Command1105 As Short = 1105

    Public Const Command273 As Short = 273
    Public Const Command274 As Short = 274
    Public Const Command275 As Short = 275
    Public Const Command276 As Short = 276
    Public Const Command278 As Short = 278
    Public Const Command279 As Short = 279
    Public Const Command281 As Short = 281
    Public Const Command282 As Short = 282
    Public Const Command573 As Short = 573
    Public Const Command283 As Short = 283
    Public Const Command284 As Short = 284
    Public Const Command746 As Short = 746
    Public Const Command286 As Short = 286
    Public Const Command287 As Short = 287
    Public Const Command288 As Short = 288
    Public Const Command289 As Short = 289
    Public Const Command290 As Short = 290
    Public Const Command453 As Short = 453
    Public Const Command292 As Short = 292
    Public Const Command545 As Short = 545
    Public Const Command962 As Short = 962
    Public Const Command987 As Short = 987
    Public Const Command799 As Short = 799
    Public Const Command985 As Short = 985
    Public Const Command295 As Short = 295
    Public Const Command446 As Short = 446
    Public Const Command402 As Short = 402
    Public Const Command298 As Short = 298
    Public Const Command688 As Short = 688
    Public Const Command903 As Short = 903
    Public Const Command1072 As Short = 1072
    Public Const Command299 As Short = 299
    Public Const Command300 As Short = 300
    Public Const Command301 As Short = 301
    Public Const Command302 As Short = 302
    Public Const Command1046 As Short = 1046
    Public Const Command1047 As Short = 1047
    Public Const Command532 As Short = 532
    Public Const Command1050 As Short = 1050
    Public Const Command1055 As Short = 1055
    Public Const Command1102 As Short = 1102

    Public Const Command1067 As Short = 1067
    Public Const Command1068 As Short = 1068
    Public Const Command1069 As Short = 1069
    Public Const Command1070 As Short = 1070

    Public Const Command303 As Short = 303
    Public Const Command304 As Short = 304

    ''' <summary>
    ''' Cached icon shared by every form passed to SyncWindowIcon. It stays Nothing until the icon
    ''' file has been found and loaded.
    ''' </summary>
    Private appIcon As Icon

    ''' <summary>
    ''' A form keeps its existing icon when no icon can be loaded, because every failure is absorbed
    ''' by the empty Catch.
    ''' </summary>
    Public Sub SyncWindowIcon(frm As Form)
        Try
            ' Loading happens only while the cache is empty, so the file is read at most once
            ' after a successful load.
            If appIcon Is Nothing Then
                Dim iconPath = Path.Combine(Application.StartupPath, StringTable.erp(29306))
                ' File.Exists only prevents the obvious failure. A file that exists but is not a
                ' valid icon makes New Icon throw, the Catch swallows it, and appIcon stays
                ' Nothing for a retry on the next call.
                If File.Exists(iconPath) Then appIcon = New Icon(iconPath)
            End If
            ' This check is separate from the load, so the assignment runs both on the first
            ' successful load and on every later call that uses the cache.
            If appIcon IsNot Nothing Then frm.Icon = appIcon
        Catch
        End Try
    End Sub

    Public Const Command337 As Short = 337
    Public Const Command844 As Short = 844

    Public Const Command1000 As Short = 1000
    Public Const Command1001 As Short = 1001

    Public Const Command1003 As Short = 1003
    Public Const Command1004 As Short = 1004
    ''' <summary>
    ''' Value 0 is also the default of an unassigned Short, so a command variable that was never set
    ''' compares equal to Command0.
    ''' </summary>
    Public Const Command0 As Short = 0
    Public Const Command314 As Short = 314
    Public Const Command311 As Short = 311
    Public Const Command312 As Short = 312
    Public Const ID_HELP_REGISTRAZIONE As Short = 313
    Public Const ID_HELP_CONTATTACI As Short = 907
    Public Const Command1009 As Short = 1009
    Public Const Command1041 As Short = 1041
    Public Const Command1042 As Short = 1042
    Public Const Command906 As Short = 906
    Public Const Command908 As Short = 908
    Public Const Command505 As Short = 505

    Public Const Command219 As Short = 219
    Public Const Command220 As Short = 220
    Public Const Command221 As Short = 221
    Public Const Command222 As Short = 222
    Public Const Command223 As Short = 223
    Public Const Command224 As Short = 224
    Public Const ID_LC_REGLOM_ADDMURO As Short = 225
    Public Const Command226 As Short = 226

    Public Const Command316 As Short = 316
    Public Const ID_LC_MIL_ADIT As Short = 317
    Public Const Command318 As Short = 318
    Public Const Command319 As Short = 319

    Public Const Command227 As Short = 227
    Public Const Command228 As Short = 228
    Public Const Command229 As Short = 229
    Public Const Command230 As Short = 230
    Public Const Command231 As Short = 231
    Public Const Command232 As Short = 232

    Public Const Command574 As Short = 574
    Public Const Command575 As Short = 575
    Public Const Command576 As Short = 576

    Public Const Command689 As Short = 689

    Public Const Command1156 As Short = 1156

    ''' <summary>
    ''' Command260Alt repeats 260 from Command260, so the two names cannot be told apart at run
    ''' time.
    ''' </summary>
    Public Const Command260Alt As Short = 260
    Public Const Command338 As Short = 338
    Public Const Command843 As Short = 843

    Public Const Command1200 As Short = 1200
    Public Const Command640 As Short = 640
    Public Const Command641 As Short = 641

    Public Const Command642 As Short = 642
    Public Const Command643 As Short = 643

    ''' <summary>
    ''' These three are declared As Integer because 59137 and above exceed Short's maximum of 32767.
    ''' Under Option Strict On, declaring them As Short would fail to compile, and comparing them
    ''' with Short values widens the Short side.
    ''' </summary>
    Public Const Command59137 As Integer = 59137
    Public Const Command59138 As Integer = 59138
    Public Const Command59139 As Integer = 59139
    Public Const Command346 As Short = 346

    Public Const Command728 As Short = 728
    Public Const Command880 As Short = 880
    Public Const ID_LC_GRAPH_GRID_ROW_COL As Short = 347
    Public Const Command348 As Short = 348
    Public Const Command349 As Short = 349
    ''' <summary>
    ''' Command249Alt repeats 249 from Command249, which is another duplicate value under a second
    ''' name.
    ''' </summary>
    Public Const Command249Alt As Short = 249
    Public Const Command350 As Short = 350
    Public Const Command351 As Short = 351
    Public Const Command848 As Short = 848
    ''' <summary>
    ''' The largest Short constant in the module is 1200, well inside Short's range; only the 59xxx
    ''' values needed Integer.
    ''' </summary>
    Public Const Command352 As Short = 352

End Module
