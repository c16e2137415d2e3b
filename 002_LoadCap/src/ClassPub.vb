' Shared helper routines for a Windows Forms desktop application: session markers in the registry,
' opening help and web pages, lenient number parsing, value-to-colour mapping, bitmap clipping and
' zooming, the splash screen, GZip file compression, trace logging and error reporting by mail.
' The class holds no instance state, and everything goes through shared members. `Aggiornamenti`
' must be assigned before `showSplash` or `CreateTraceListener` runs, because both read its
' `ProductID`. `ErrorHandler` collects thread exceptions in `ElencoErrori`, and
' `MandaErroreDormeTo` turns one of them into a message sent through `SenEmail`. `CompressFile`
' relies on `ConvertToByteArray`, and `DecompressFile` reverses its output.
Imports System.IO
Imports System.Net.Mail
Imports System.Threading
Imports System.Windows.Forms
Imports GeoAPP.CAD
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.String
Imports System.Char
Imports GeoAPP.Tools
Imports GeoAPP.GeoPaint
Imports System.Threading.Thread
Imports System.Security.Cryptography.X509Certificates
Imports System.Linq
Imports VectorDraw.Geometry
Imports System.Diagnostics
Imports System.Drawing.Color

Public NotInheritable Class ClassPub
   Public Sub New()
   End Sub

   ''' <summary>
   ''' Value names under the registry section below; only the end marker is written in this class,
   ''' while both are read back by the private getters.
   ''' </summary>
   Private Const SES_START = "DORMETO_USE_START"
   Private Const SES_END = "DORMETO_USE_END"

   ''' <summary>
   ''' Application and section names passed to `GetSetting`/`SaveSetting`, which store values under
   ''' the current user's VB program settings key.
   ''' </summary>
   Private Const REG_ROOT = "Dormeto"
   Private Const REG_SECTION = "Settings"

#Region "Esporre oggetti"
   ''' <summary>
   ''' La variabile Aggiornamenti espone la classe che gestisce 
   ''' il controllo automatico degli aggiornamenti
   ''' </summary>
   ''' <remarks></remarks>
   Public Shared Aggiornamenti As Class_Aggiornamenti_SenzaClickOnce
   ''' <summary>
   ''' Built once, when the class is first touched: startup folder, a separator constant, the
   ''' product name with that same constant stripped out, then ".pdf".
   ''' </summary>
   Public Shared HelpFile As String = Application.StartupPath & ClassAPPEng.COSTANTE("559") & Application.ProductName.Replace(ClassAPPEng.COSTANTE("559"), "") & ".pdf"
   Public Shared BarraNavigazione As New ClassBarraNavigazione
   ''' <summary>
   ''' Filled only by `ErrorHandler`; entries are kept, not removed, so the list grows for the whole
   ''' session.
   ''' </summary>
   Public Shared ElencoErrori As New List(Of ThreadExceptionEventArgs)
   Public Shared LicenseNumber As String = ""
#End Region

#Region " Dichiarazione variabili "

   Public Shared FileModificato As Boolean = False

#End Region

#Region " MEtodi Private "

   ''' <summary>
   ''' Recupera informazione sull'ultima apertura della versione software
   ''' </summary>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Private Shared Function SessionStart() As String
       Dim res As String
       ' `GetSetting` returns an empty string when the value was never written, so callers get ""
       ' rather than Nothing on a first run.
       res = GetSetting(REG_ROOT, REG_SECTION, SES_START)
       Return res
   End Function

   ''' <summary>
   ''' Recupera informazione sull'ultima chiusura della versione software
   ''' </summary>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Private Shared Function SessionEnd() As String
       Dim res As String
       res = GetSetting(REG_ROOT, REG_SECTION, SES_END)
       Return res
   End Function

#End Region

#Region " Metodi Pubblici "

   ''' <summary>
   ''' Scrive nel registro l'informazione di ultima chiusura 
   ''' della versione software
   ''' </summary>
   ''' <remarks></remarks>
   Public Shared Sub RegisterUseEnd()
       ' The timestamp is stored as text with dots between the time parts, so readers must parse
       ' this exact pattern rather than a culture default.
       SaveSetting(REG_ROOT, REG_SECTION, SES_END, Format(Now, "dd/MM/yyyy HH.mm.ss"))
   End Sub

   ''' <summary>
   ''' Comportamento sul menù di Aiuto
   ''' </summary>
   ''' <remarks></remarks>
   Public Shared Sub ShowHelp(ByRef Frm As Form)
       Dim Original As String = HelpFile

       ' A help path with this prefix is handed to the shell instead of the Help viewer; any
       ' launch failure is swallowed and the method returns silently.
       If Original IsNot Nothing AndAlso Original.StartsWith(ClassAPPEng.COSTANTE("354"), StringComparison.OrdinalIgnoreCase) Then
           Try
               Dim psi = New ProcessStartInfo(Original) With {.UseShellExecute = True}
               Process.Start(psi)
           Catch
           End Try
           Return
       End If

       ' Any other path goes to the WinForms help system with the form as parent.
       Help.ShowHelp(Frm, Original)
   End Sub

   ''' <summary>
   ''' Richiamo pagina web istituzionale
   ''' </summary>
   ''' <remarks></remarks>
   Public Shared Sub ShowContattiWeb()
       Dim webAddress As String = ClassAPPEng.COSTANTE("364")
       ' `UseShellExecute` lets the shell pick the registered handler for the address; without it
       ' `Process.Start` would try to run it as an executable.
       Dim psi = New ProcessStartInfo(webAddress) With {.UseShellExecute = True}
       Process.Start(psi)
   End Sub

   Public Shared Sub ShowGeoApp()
       Dim webAddress As String = ClassAPPEng.COSTANTE("260")
       Dim psi = New ProcessStartInfo(webAddress) With {.UseShellExecute = True}
       Process.Start(psi)
   End Sub

   ''' <summary>
   ''' Funzione corretta per il valore numerico
   ''' </summary>
   ''' <param name="value"></param>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Shared Function Valr(ByVal value As Object) As Double
       ' Converts loosely: DBNull, or anything that fails the string cast or parse, yields 0
       ' instead of an exception.
       Try
           If value Is DBNull.Value Then
               Return (0)
           End If

           ' Commas become dots because `Val` only accepts a dot as decimal separator, so "3,5"
           ' becomes "3.5" and gives 3.5. `Val` also stops at the first character it cannot read,
           ' so "12abc" gives 12.
           Return (Val(Strings.Replace(CType(value, String), ",", ".")))

       Catch ex As Exception
           Return (0)

       End Try


   End Function


   Public Shared Function MapRainbowColor(ByVal value As Single, ByVal red_value As Single, ByVal blue_value As Single) As Color
       On Error Resume Next
       ' A zero at either end of the range is treated as "no scale" and gives black, whatever the
       ' value.
       If red_value = 0 Or blue_value = 0 Then Return Color.Black

       Dim color_num As Integer = 0
       If blue_value - red_value <> 0 Then
           ' Spreads the range red_value to blue_value over 0 to 1023, four bands of 256. Example
           ' with red 10 and blue 20: value 15 gives 1023*5/10 = 511.5, truncated to 511. If the
           ' two ends are equal, color_num stays 0, which means pure red.
           color_num = CInt(System.Math.Floor(Fix(1023 * (value - red_value) / (blue_value - red_value))))
       End If

       If color_num < 256 Then
           ' Band 0-255 runs red to yellow. Value 10 in the example gives 0, so (255,0,0).
           MapRainbowColor = Color.FromArgb(255, color_num, 0)
       ElseIf color_num < 512 Then
           color_num -= 256
           ' Band 256-511 runs yellow to green: 511 becomes 255, giving (0,255,0).
           MapRainbowColor = Color.FromArgb(255 - color_num, 255, 0)
       ElseIf color_num < 768 Then
           color_num -= 512
           ' Band 512-767 runs green to cyan.
           MapRainbowColor = Color.FromArgb(0, 255, color_num)
       Else
           color_num -= 768
           ' Band 768 and above runs cyan to blue: value 20 gives 1023, then 255, giving
           ' (0,0,255).
           MapRainbowColor = Color.FromArgb(0, 255 - color_num, 255)
       End If
   End Function


   ''' <summary>
   ''' Ritaglia l'immagine sul rettangolo indicato
   ''' </summary>
   ''' <remarks></remarks>
   Public Shared Sub ImgClip(ByRef bmpSource As Bitmap, ByVal clip As Rectangle)

       ' The target has the clip's size and the source's pixel format and DPI, so the crop keeps
       ' its physical scale.
       Dim bmpDest As New Bitmap(clip.Width, clip.Height, bmpSource.PixelFormat)
       bmpDest.SetResolution(bmpSource.HorizontalResolution, bmpSource.VerticalResolution)
       Dim g As Graphics = Graphics.FromImage(bmpDest)

       ' Areas of the clip that fall outside the source stay white instead of transparent or
       ' black.
       g.Clear(White)

       g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
       g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
       g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
       g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality


       ' Copies only the clip region of the source onto the whole target at 1:1, so the
       ' high-quality settings matter only where scaling occurs.
       g.DrawImage(bmpSource, New Rectangle(0, 0, clip.Width, clip.Height), clip, GraphicsUnit.Pixel)


       g.Dispose()

       ' The caller's bitmap is disposed and its ByRef variable is replaced by a clone of the
       ' crop, so other references to the old bitmap become unusable.
       bmpSource.Dispose()

       bmpSource = CType(bmpDest.Clone, Bitmap)
       bmpDest.Dispose()

   End Sub

   ''' <summary>
   ''' Ridimensiona l'immagine secondo la percentuale di zoom
   ''' </summary>
   ''' <remarks></remarks>
   Public Shared Function ZoomImage(ByVal img As Image, ByVal ZoomValue As Integer) As Image
       ' Percentages scale both sides: 200 px at 150 gives 300. The Double result is rounded to
       ' Integer, so 101 px at 50 gives 50 (half rounds to even).
       Dim newWidth As Integer = img.Width * ZoomValue / 100
       Dim newHeigth As Integer = img.Height * ZoomValue / 100
       Dim Zoomed As New Bitmap(newWidth, newHeigth)
       Using g As Graphics = Graphics.FromImage(Zoomed)
           g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
           g.DrawImage(img, 0, 0, newWidth, newHeigth)
       End Using

       Return Zoomed
   End Function

   ''' <summary>
   ''' Mostra la splash screen
   ''' </summary>
   ''' <remarks></remarks>
   Public Shared Sub showSplash(Optional ByVal Application_ProductName As String = "")

       ' Works on the default form instance, so repeated calls reconfigure and show the same
       ' splash window.
       My.Forms.FormSplsh.ShowInTaskbar = False
       My.Forms.FormSplsh.TopMost = True
       My.Forms.FormSplsh.StartPosition = FormStartPosition.CenterScreen

       Dim text As String = ClassAPPEng.COSTANTE("147") & Environment.NewLine
       text &= ClassAPPEng.COSTANTE("104") & Application.ProductName & ClassAPPEng.COSTANTE("633") & Application.ProductVersion & Environment.NewLine
       My.Forms.FormSplsh.LabelAuthor.Text = text

       If Application_ProductName.Length > 0 Then
           My.Forms.FormSplsh.LabelTitle.Text = Application_ProductName
       Else
           My.Forms.FormSplsh.LabelTitle.Text = Application.ProductName
       End If

       ' Reads `Aggiornamenti.ProductID`, so the update object must already exist.
       My.Forms.FormSplsh.LabelFootnote.Text = ClassAPPEng.COSTANTE("139") & Aggiornamenti.ProductID & ClassAPPEng.COSTANTE("632") & Application.ProductVersion

       ' Shows only the first four characters of the version string, e.g. "2016" from
       ' "2016.1.7.0", and needs the version to have at least four characters.
       My.Forms.FormSplsh.LabelStatus.Text = Application.ProductVersion.Substring(0, 4)

       My.Forms.FormSplsh.Show()

   End Sub

   ''' <summary>
   ''' Comprime il file in ingresso utilizzando l'algoritmo GZip
   ''' </summary>
   ''' <param name="file">Nome del file da comprimere</param>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Shared Function CompressFile(ByRef file As String) As Boolean

       Try
           ' A missing file returns False without touching anything; any later read, compress or
           ' write error also returns False.
           If Not (IO.File.Exists(file)) Then _
               Return (False)

           Dim FileName As String = Path.GetFileName(file)

           Dim FileData = IO.File.ReadAllBytes(file)

           Dim cost As Byte() = ConvertToByteArray(FileData)

           ' Replaces the original file in place with its GZip form and keeps the name and
           ' extension, so only `DecompressFile` restores it.
           IO.File.WriteAllBytes(file, cost)

           Return (True)


       Catch ex As Exception
           Return (False)
       End Try

   End Function

   ''' <summary>
   ''' Converte un Byte Array in uno compresso
   ''' </summary>
   ''' <param name="source"></param>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Shared Function ConvertToByteArray(ByVal source As Byte()) As Byte()
       'Create a memory stream and compress the data
       Dim myStream As New IO.MemoryStream
       ' `leaveOpen` is True so that disposing the GZip stream flushes the trailer while the
       ' memory stream stays readable.
       Dim compress As New IO.Compression.GZipStream(myStream, IO.Compression.CompressionMode.Compress, True)
       compress.Write(source, 0, source.Length)
       compress.Dispose()
       ' Rewinds, because the stream is positioned at the end after writing.
       myStream.Position = 0

       'Create a Byte array and read the compressed data into it
       Dim ret(CInt(myStream.Length) - 1) As Byte
       ' The array is sized from the stream length, so one read copies the full compressed
       ' content.
       myStream.Read(ret, 0, ret.Length)
       myStream.Dispose()

       'Return the array
       ConvertToByteArray = ret
   End Function

   ''' <summary>
   ''' Decomprime il file restituendo il file decompresso
   ''' </summary>
   ''' <param name="inputFileName">File compresso</param>
   ''' <param name="destFileName">File risultante dalla decompressione</param>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Shared Function DecompressFile(ByRef inputFileName As String, ByRef destFileName As String) As Boolean
       Try

           'Decompress the file and save it.
           Using fs As New MemoryStream(IO.File.ReadAllBytes(inputFileName))
               ' Reads the whole compressed file into memory, then inflates it into a second
               ' buffer before writing; the destination is overwritten.
               Using gzip As New Compression.GZipStream(fs, IO.Compression.CompressionMode.Decompress)
                   Using ms As New MemoryStream
                       gzip.CopyTo(ms)
                       IO.File.WriteAllBytes(destFileName, ms.ToArray)


                   End Using
               End Using
           End Using

           Return (True)

       Catch ex As Exception
           ' Any failure, such as a missing input or data that is not GZip, gives False.
           Return (False)
       End Try
   End Function

   ''' <summary>
   ''' Crea man mano la trace listener di cui abbiamo bisogno
   ''' </summary>
   ''' <remarks></remarks>
   Public Shared Sub CreateTraceListener()
       Dim myTextListener As TextWriterTraceListener

       ' The log folder sits under My Documents and is named from a constant plus the product ID.
       If Not (Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & ClassAPPEng.COSTANTE("87") & Aggiornamenti.ProductID.ToString())) Then
           Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & ClassAPPEng.COSTANTE("87") & Aggiornamenti.ProductID.ToString())
       End If

       Dim myTraceFile As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & ClassAPPEng.COSTANTE("87") & Aggiornamenti.ProductID.ToString() & ClassAPPEng.COSTANTE("859") & Application.ProductName & ClassAPPEng.COSTANTE("860")

       ' `CreateText` truncates any log from an earlier run. Each call adds another listener, so
       ' calling twice writes every trace line twice.
       myTextListener = New TextWriterTraceListener(File.CreateText(myTraceFile))
       Trace.Listeners.Add(myTextListener)

   End Sub

   ''' <summary>
   ''' Registra gli errori non gestiti dei thread
   ''' </summary>
   ''' <param name="sender"></param>
   ''' <param name="e"></param>
   ''' <remarks></remarks>
   Public Shared Sub ErrorHandler(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)

       ' Signature matches `Application.ThreadException`. It only records the exception and clears
       ' the wait cursor, so work left in progress is not rolled back.
       ElencoErrori.Add(e)
       Application.UseWaitCursor = False
   End Sub


   ''' <summary>
   ''' Invia il report utenti con errore al DB Centrale 
   ''' </summary>
   ''' <param name="e">Eccezione</param>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Shared Function MandaErroreDormeTo(e As ThreadExceptionEventArgs) As Boolean

       ' The sender address is the e-mail held by the licence object, which must already be
       ' loaded.
       Dim mailFrom As String = ClassRegistrazione.LicenzaGPA_WP.Email

       Dim mailTo As String = ClassAPPEng.COSTANTE("316")

       Dim mailSubject As String = ClassAPPEng.COSTANTE("406") & Application.ProductName & ClassAPPEng.COSTANTE("406") & Application.ProductVersion

       Dim DBPas As String = ""

       ' The body holds the exception message and stack trace, separated by blank lines.
       Dim ExcMessage As String = e.Exception.Message & Environment.NewLine & Environment.NewLine & e.Exception.StackTrace & Environment.NewLine & Environment.NewLine & DBPas

       Return SenEmail(mailFrom, mailTo, mailSubject, ExcMessage, "")

   End Function


   ''' <summary>
   ''' Metodo generico di invio Email
   ''' </summary>
   ''' <param name="mailFrom"></param>
   ''' <param name="mailTo"></param>
   ''' <param name="mailSubject"></param>
   ''' <param name="mailBody"></param>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Shared Function SenEmail(ByVal mailFrom As String,
                                   ByVal mailTo As String,
                                   ByVal mailSubject As String,
                                   ByVal mailBody As String,
                                   ByVal FileName As String) As Boolean

       Dim strMailInfoUsrn As String = Environment.GetEnvironmentVariable(ClassAPPEng.COSTANTE("548"))
       Dim strMailInfoPssw As String = Environment.GetEnvironmentVariable(ClassAPPEng.COSTANTE("554"))
       ' The two-argument `If` uses the environment variable when it is set and otherwise falls
       ' back to the constant; the same applies to the port and the Bcc below.
       Dim smtp As String = If(Environment.GetEnvironmentVariable(ClassAPPEng.COSTANTE("210")),
                                ClassAPPEng.COSTANTE("455"))
       Dim prt As String = If(Environment.GetEnvironmentVariable(ClassAPPEng.COSTANTE("209")),
                                ClassAPPEng.COSTANTE("261"))
       Dim BccTo As String = If(Environment.GetEnvironmentVariable(ClassAPPEng.COSTANTE("198")),
                                ClassAPPEng.COSTANTE("354"))

       ' Without both credential variables, no connection is attempted and the method returns
       ' False.
       If String.IsNullOrEmpty(strMailInfoUsrn) OrElse
          String.IsNullOrEmpty(strMailInfoPssw) Then
           Return False
       End If

       Try
           Using mailClient = New SmtpClient(), message = New MailMessage()
               mailClient.Credentials = New Net.NetworkCredential(
                   strMailInfoUsrn,
                   strMailInfoPssw)

               ' The port text is converted implicitly to an Integer; non-numeric text throws here
               ' and ends as False in the Catch.
               mailClient.Port = prt
               mailClient.Host = smtp
               ' Timeout is in milliseconds: 60 seconds for the synchronous `Send`.
               mailClient.Timeout = 60000
               message.From = New MailAddress(mailFrom)
               message.To.Add(mailTo)

               If Not String.IsNullOrEmpty(BccTo) Then
                   message.Bcc.Add(BccTo)
               End If

               message.Subject = mailSubject
               message.Body = mailBody
               ' An empty file name means no attachment; otherwise the file is opened when
               ' attached and released when the message is disposed.
               If FileName.Length > 0 Then
                   message.Attachments.Add(New Net.Mail.Attachment(FileName))
               End If

               mailClient.Send(message)
           End Using

           Return True
       Catch
           ' Any SMTP, address or attachment error is reduced to False, and the exception details
           ' are not kept.
           Return False
       End Try
   End Function


#End Region


End Class
