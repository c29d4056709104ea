''' <summary>
''' Groups file extensions into categories: documents, images, music, video and email. Four of them
''' are exposed through the public jagged array m_FileTypeExts in a fixed order, with documents at
''' index 0, images at 1, music at 2 and video at 3, so any code that maps a choice to an index
''' depends on that order. Every entry is lowercase and starts with a dot. The categories overlap:
''' .mp2, .mpa, .wmx, .asx and .rm are in both the music and video lists, so one file can match two
''' categories.
''' </summary>
Module FileTypeExtensions
    ''' <summary>
    ''' Module fields are initialized in the order they are written, so these lists must stay above
    ''' m_FileTypeExts; if they were moved below it, they would still be Nothing when it is built.
    ''' ReadOnly fixes only the array reference, not its items. m_FileTypeExts holds these same
    ''' array objects rather than copies, so assigning through it, as in m_FileTypeExts(1)(0),
    ''' changes this image list too. Matching a name such as PHOTO.JPG against these lowercase
    ''' entries needs a case-insensitive compare.
    ''' </summary>
    Private ReadOnly IMAGE_FILE_EXTS() As String = { _
          ".gif", _
          ".jpg", _
          ".jpeg", _
          ".jpe", _
          ".png", _
          ".bmp", _
          ".tiff", _
          ".tif", _
          ".ico", _
          ".wmf", _
          ".emf", _
          ".psd", _
          ".dng", _
          ".tga", _
          ".raw", _
          ".pcd", _
          ".pcx", _
          ".pct", _
          ".pict", _
          ".dcd", _
          ".fpx", _
          ".epx"}

    ' Contains Music Extensions
    '/////////////////////////////////////////////////////////////////////////
    Private ReadOnly MUSIC_FILE_EXTS() As String = { _
          ".mp3", _
          ".m3u", _
          ".wma", _
          ".wax", _
          ".wmx", _
          ".wpl", _
          ".m4a", _
          ".aac", _
          ".cda", _
          ".cdda", _
          ".wav", _
          ".wave", _
          ".wpl", _
          ".mid", _
          ".midi", _
          ".rmi", _
          ".ra", _
          ".rm", _
          ".ram", _
          ".m4p", _
          ".m4b", _
          ".mp2", _
          ".mpa", _
          ".aif", _
          ".aiff", _
          ".aifc", _
          ".au", _
          ".snd", _
          ".amr", _
          ".qcp", _
          ".nfo", _
          ".asx", _
          ".pls", _
          ".rmp"}

    '/////////////////////////////////////////////////////////////////////////
    ' Contains Video Extensions
    '/////////////////////////////////////////////////////////////////////////
    Private ReadOnly VIDEO_FILE_EXTS() As String = { _
          ".mpeg", _
          ".mpg", _
          ".mpe", _
          ".mv1", _
          ".m1v", _
          ".mp2", _
          ".mpv2", _
          ".mp2v", _
          ".m2v", _
          ".mpa", _
          ".m4v", _
          ".avi", _
          ".av", _
          ".wmv", _
          ".wvx", _
          ".wm", _
          ".wmd", _
          ".wmx", _
          ".wmz", _
          ".mov", _
          ".rm", _
          ".swf", _
          ".qt", _
          ".qtm", _
          ".qts", _
          ".dvr-ms", _
          ".asf", _
          ".asx", _
          ".3gp", _
          ".3g2", _
          ".mp4", _
          ".rm"}

    '/////////////////////////////////////////////////////////////////////////
    ' Contains Email Extensions
    '/////////////////////////////////////////////////////////////////////////
    Private ReadOnly EMAIL_FILE_EXTS() As String = { _
          ".ost", _
          ".pst", _
          ".eml", _
          ".mbx", _
          ".toc", _
          ".idx", _
          ".mbs", _
          ".mbox", _
          ".msg", _
          ".snm", _
          ".ccm", _
          ".mmf", _
          ".mim", _
          ".mme", _
          ".mime", _
          ".oab", _
          ".pab", _
          ".sig"}

    '/////////////////////////////////////////////////////////////////////////
    ' Contains No File Extensions
    '/////////////////////////////////////////////////////////////////////////
    Private ReadOnly NO_FILE_EXTS() As String = {}
    '/////////////////////////////////////////////////////////////////////////
    ' Contains: Document, Financial, Archive file extensions
    '/////////////////////////////////////////////////////////////////////////
    Private ReadOnly DOCUMENT_FILE_EXTS() As String = { _
          ".aspx", _
          ".accdb", _
          ".chm", _
          ".csv", _
          ".css", _
          ".doc", _
          ".docx", _
          ".docm", _
          ".dot", _
          ".dotm", _
          ".dotx", _
          ".dif", _
          ".dic", _
          ".htm", _
          ".html", _
          ".jc", _
          ".mhtml", _
          ".mht", _
          ".ppt", _
          ".pptx", _
          ".pot", _
          ".pps", _
          ".ps", _
          ".potx", _
          ".pptm", _
          ".ppsx", _
          ".ppsm", _
          ".potm", _
          ".ppam", _
          ".ppa", _
          ".pub", _
          ".one", _
          ".onepkg", _
          ".rtf", _
          ".slk", _
          ".thmx", _
          ".wps", _
          ".wpd", _
          ".xls", _
          ".xlsx", _
          ".xsn", _
          ".xsf", _
          ".xml", _
          ".xps", _
          ".xlb", _
          ".xltm", _
          ".xlsm", _
          ".xlt", _
          ".xlam", _
          ".xla"}
    '/////////////////////////////////////////////////////////////////////////
    ' The main place for the backup component to use in its GUI to link with
    ' the above file type extensions.
    '/////////////////////////////////////////////////////////////////////////
    Public ReadOnly m_FileTypeExts()() As String = {DOCUMENT_FILE_EXTS, IMAGE_FILE_EXTS, MUSIC_FILE_EXTS, VIDEO_FILE_EXTS}
    '/////////////////////////////////////////////////////////////////////////
End Module
