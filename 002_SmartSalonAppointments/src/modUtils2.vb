Imports System.Text.RegularExpressions
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.IO

''' <summary>
''' These helpers keep no state between calls.
''' </summary>
Module modUtils2
    ''' <summary>
    ''' Removes characters that should not be on memos or comments such as punctuation characters
    ''' </summary>
    ''' <param name="strString"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RemoveIllegalCharacters(strString As String)
        'modified 1/9/2011 - added filter for punctuation characters to remove
        'modified 1/3/2011 - original

        Dim strResult As Object
        'Name: RemoveIllegalCharacters
        'Version 01.00.00 
        'Date: Nov 16, 2004
        '
        'Desc: Removes ',' , '?' , up and down brackets, etc from the text
        '      sent to the function
        '

        'Init variables
        strResult = strString

        'Run filters
        strResult = Replace(strResult, ",", "")
        ' Each filter deletes one character outright, so the order of the filters does not change
        ' the result. Spaces, hyphens, underscores and double quotes are kept, e.g. "Hi, Ann!
        ' (5-pm)" becomes "Hi Ann 5-pm".
        strResult = Replace(strResult, ".", "")
        strResult = Replace(strResult, "<", "")
        strResult = Replace(strResult, ">", "")
        strResult = Replace(strResult, "?", "")
        strResult = Replace(strResult, "/", "")
        strResult = Replace(strResult, ";", "")
        strResult = Replace(strResult, ":", "")
        strResult = Replace(strResult, "'", "")
        strResult = Replace(strResult, "{", "")
        strResult = Replace(strResult, "[", "")
        strResult = Replace(strResult, "]", "")
        strResult = Replace(strResult, "}", "")
        strResult = Replace(strResult, "|", "")
        strResult = Replace(strResult, "\", "") 'backslashes certainly are not allowed
        strResult = Replace(strResult, "=", "")
        strResult = Replace(strResult, "+", "")

        'Filters to remove unusual punctuation characters
        strResult = Replace(strResult, "`", "")
        strResult = Replace(strResult, "~", "")
        strResult = Replace(strResult, "!", "")
        strResult = Replace(strResult, "@", "")
        strResult = Replace(strResult, "#", "")
        strResult = Replace(strResult, "$", "")
        strResult = Replace(strResult, "%", "")
        strResult = Replace(strResult, "^", "")
        strResult = Replace(strResult, "&", "")
        strResult = Replace(strResult, "*", "")
        strResult = Replace(strResult, "(", "")
        strResult = Replace(strResult, ")", "")

        'Return
        RemoveIllegalCharacters = strResult

    End Function
    ''' <summary>
    ''' Tests if string is formed in a way consistent with an email address
    ''' </summary>
    ''' <param name="EmailAddress">String to test</param>
    ''' <returns>Validity of email address</returns>
    ''' <remarks>Based on an article from ASPFree.com
    ''' 
    ''' Note -- formation of this test is an art form and there is much debate with these routine 
    ''' regarding both the allowable characters before the @, any dash or dot before the @, and the
    ''' allowable length of the domain suffix after the final dot (.NET, .COM, .MUSEUM etc.)
    ''' 
    ''' The old style allows only dots, the new style allows dashes, hyphens, underscores, and 
    ''' alphanumeric before the @ symbol.  Before the final dot, dashes, dots, underscores and
    ''' alphanumerics are allowed.  After the final dot, names of two or more characters are allowed
    ''' since the longest currently authorized name is MUSEUM, which has 6 letters.
    ''' 
    ''' In the future, this test may have to be relaxed to allow for even more DNS names 
    ''' following the final dot.
    ''' 
    ''' Bottom line, we want only correctly-formatted addresses.  All other forms 
    ''' are rejected.
    ''' 
    ''' Also note, these requirements are for the .NET regular expression test, NOT for the old
    ''' VBScript regular expression test.  The syntax is slightly different.</remarks>
    Function ValidEmailAddress(EmailAddress As String) As Boolean
        'modified 3/7/2009
        'modified 1/4/2011 - added use of .NET assembly function
        'modified 01/30/2011 - correclty returned email validity result and corrected comparison literal
        Dim objReg As Match
        Dim strValEmailRegEx As String
        ' Every path that returns normally overwrites this; a Nothing address makes Regex.Match
        ' throw instead.
        ValidEmailAddress = True

        'Set regular expression template using .NET framework assembly
        strValEmailRegEx = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"

        'Evaluate string using template
        objReg = Regex.Match(EmailAddress, strValEmailRegEx)

        'Return result
        If objReg.Success Then
            ValidEmailAddress = True
        Else
            ValidEmailAddress = False
        End If

    End Function
    ''' <summary>
    ''' Resizes an image using .NET drawing
    ''' </summary>
    ''' <param name="SourceImageName">Filename of source image</param>
    ''' <param name="TargetImageName">Filename to save image resampled for targeted resolution</param>
    ''' <param name="Width">Integer - target width to use for resampled image</param>
    ''' <param name="Height">Integer - target height to use for resampled image</param>
    ''' <remarks>Thanks to http://www.codeproject.com/KB/graphics/ResizeImage.aspx for a great 
    ''' set of functions to begin with</remarks>
    Sub ResizeImage(SourceImageName As String, TargetImageName As String, Width As Integer, Height As Integer)
        'Added 4/28/2009

        Dim SourceImage As Bitmap
        Dim Grafix As Graphics
        Dim TargetImage As Bitmap

        ' Any exception ends the routine silently, so a caller learns of success only by checking
        ' the target file, for instance with ValidateImage.
        Try
            'Instantiate .NET objects
            SourceImage = New Bitmap(SourceImageName)
            ' The target is exactly Width by Height, so the picture is stretched and its aspect
            ' ratio is not kept. A zero or negative size makes the Bitmap constructor throw, which
            ' ends the routine without writing a file.
            TargetImage = New Bitmap(Width, Height)
            Grafix = Graphics.FromImage(TargetImage)

            'Set new quality settings
            Grafix.InterpolationMode = InterpolationMode.HighQualityBicubic

            'Draw new image
            Grafix.DrawImage(SourceImage, _
                New Rectangle(0, 0, Width, Height), _
                New Rectangle(0, 0, SourceImage.Width, SourceImage.Height), _
                 GraphicsUnit.Pixel)
            'Close and save
            Grafix.Dispose()
            ' Grafix is disposed first so the drawing is complete before saving. The output is
            ' always BMP whatever the target extension. The source Bitmap keeps its file open
            ' until it is disposed, so the target must not be the source path.
            TargetImage.Save(TargetImageName, ImageFormat.Bmp)
            SourceImage.Dispose()
            TargetImage.Dispose()
        Catch ex As Exception
            If SourceImage IsNot Nothing Then SourceImage.Dispose()
            If TargetImage IsNot Nothing Then TargetImage.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Validates that an image is present at the destination
    ''' </summary>
    ''' <param name="FileName">Filename of image to check</param>
    ''' <returns>Validity of image reference as boolean</returns>
    ''' <remarks>None</remarks>
    Function ValidateImage(FileName As String) As Boolean
        'Added 4/28/2009
        ValidateImage = True
        ' Only existence is checked, not that the file holds an image. File.Exists also returns
        ' False for an empty or invalid path, a directory, or a file the process cannot see.
        If File.Exists(FileName) = False Then ValidateImage = False
    End Function
    ''' <summary>
    ''' An overload of the PARSE command which extracts limited number of characters from the right
    ''' hand side of the string.  This is also to fulfill the need to extract a specific number of 
    ''' characters from the right hand side, which is otherwise not done with this like function.
    ''' </summary>
    ''' <param name="DataToParse">String - The data to be parsed</param>
    ''' <param name="CharactersToParse">Integer - The number of characters to parse from the right hand size of the string</param>
    ''' <returns>String - The string value containing the characters pulled from the right of the input string</returns>
    ''' <remarks>Why would MS fail to provide the Left and Right command for both sides?</remarks>
    Function ParseSuffix(DataToParse As String, CharactersToParse As Integer) As String
        'Added 4/28/2009

        Dim ReturnString As String = ""

        'Parse out characters
        ReturnString = Right(DataToParse, CharactersToParse)

        'return the value
        ParseSuffix = ReturnString
    End Function
    ''' <summary>
    ''' Returns a standardized message visible to the user when a certain feature is not available.
    ''' This is to be used for the few features not available in the free Lite version that is 
    ''' available.
    ''' </summary>
    ''' <remarks></remarks>
    Sub LiteVersionMessage()
        'created 01/31/2011
        Dim strMessageText As String = ""
        strMessageText = "This feature is unavailable in the free Lite version of Smart Salon Manager" & vbNewLine
        strMessageText &= "Please contact ralraTec.com to obtain an upgrade."
        ' The box is modal, so the calling code waits until the user dismisses it.
        MsgBox(strMessageText, MsgBoxStyle.Information, "Smart Salon Manager Free Lite Version")
    End Sub
End Module
