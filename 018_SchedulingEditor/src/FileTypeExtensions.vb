''' <summary>
''' Holds lists of lower-case, dot-prefixed file extensions, one per category, and publishes four of
''' them as one jagged array. That array's order (documents, images, music, videos) lines up index
''' by index with m_FileTypes and m_FileTypeImages in GlobalModule. Some extensions, such as .mp2,
''' .mpa, .rm, .asx and .wmx, are in both the music list and the video list, so a search over all
''' categories can match more than one.
''' </summary>
Module FileTypeExtensions
    Private ReadOnly IMAGE_FILE_EXTS As String() = {".gif", ".jpg", ".jpeg", ".jpe", ".png", ".bmp", ".tiff", ".tif", ".ico", ".wmf", ".emf", ".psd", ".dng", ".tga", ".raw", ".pcd", ".pcx", ".pct", ".pict", ".dcd", ".fpx", ".epx"}
    Private ReadOnly MUSIC_FILE_EXTS As String() = {".mp3", ".m3u", ".wma", ".wax", ".wmx", ".wpl", ".m4a", ".aac", ".cda", ".cdda", ".wav", ".wave", ".wpl", ".mid", ".midi", ".rmi", ".ra", ".rm", ".ram", ".m4p", ".m4b", ".mp2", ".mpa", ".aif", ".aiff", ".aifc", ".au", ".snd", ".amr", ".qcp", ".nfo", ".asx", ".pls", ".rmp"}
    Private ReadOnly VIDEO_FILE_EXTS As String() = {".mpeg", ".mpg", ".mpe", ".mv1", ".m1v", ".mp2", ".mpv2", ".mp2v", ".m2v", ".mpa", ".m4v", ".avi", ".av", ".wmv", ".wvx", ".wm", ".wmd", ".wmx", ".wmz", ".mov", ".rm", ".swf", ".qt", ".qtm", ".qts", ".dvr-ms", ".asf", ".asx", ".3gp", ".3g2", ".mp4", ".rm"}
    Private ReadOnly EMAIL_FILE_EXTS As String() = {".ost", ".pst", ".eml", ".mbx", ".toc", ".idx", ".mbs", ".mbox", ".msg", ".snm", ".ccm", ".mmf", ".mim", ".mme", ".mime", ".oab", ".pab", ".sig"}
    Private ReadOnly NO_FILE_EXTS As String() = {}
    Private ReadOnly DOCUMENT_FILE_EXTS As String() = {".aspx", ".accdb", ".chm", ".csv", ".css", ".doc", ".docx", ".docm", ".dot", ".dotm", ".dotx", ".dif", ".dic", ".htm", ".html", ".jc", ".mhtml", ".mht", ".ppt",
        ".pptx", ".pot", ".pps", ".ps", ".potx", ".pptm", ".ppsx", ".ppsm", ".potm", ".ppam", ".ppa", ".pub", ".one", ".onepkg", ".rtf", ".slk", ".thmx", ".wps", ".wpd", ".xls", ".xlsx", ".xsn", ".xsf", ".xml", ".xps",
        ".xlb", ".xltm", ".xlsm", ".xlt", ".xlam", ".xla"}

    ''' <summary>
    ''' Only these four lists are published; the e-mail list and the empty list stay private to the
    ''' module. Index 0 is documents, so m_FileTypeExts(0) pairs with m_FileTypes(0) = "Documents".
    ''' </summary>
    Public ReadOnly m_FileTypeExts As String()() = {DOCUMENT_FILE_EXTS, IMAGE_FILE_EXTS, MUSIC_FILE_EXTS, VIDEO_FILE_EXTS}

End Module
