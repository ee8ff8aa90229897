''' <summary>
''' Names under which the parsers report parsing errors. Each stands for the catalogue ID in
''' messages (Messages.vb) that carries the same text, so MessagesEnh.Add keeps the message.
''' </summary>
Public Enum MsgEnum
    Parser_Line_Short = msg_line_shortID
    Parser_Line_No_Value = msg_line_ValuenotFoundID
    Parser_Exception = msg_exceptionID
    Parser_Section_No_Delimeter = msg_incomplete_configID
    Parser_No_Delimeter_End_Of_File = msg_eofID
End Enum

Public Enum MessageCode
    LineParseIsTooShort = msg_line_shortID
    LineParseKeyword_NotFound = msg_line_ValuenotFoundID
    Caught_Exception = msg_exceptionID
    Error_Section_Delimiter_NotFound = msg_eofID
    Warning_Section_Delimiter_NotFound = msg_incomplete_configID
    Warning_shtech_in_file = msg_sh_techID
End Enum

Public Enum MessageCodes
    ConfigurationError = msg_incomplete_configID
    ExceptionErr = msg_exceptionID
    IncompleteLineParsing = msg_line_shortID
    ParsingError = msg_line_ValuenotFoundID
    SectionEndNotFound = msg_eofID
    ShTechDetected = msg_sh_techID
End Enum

Public Enum ErrorMessageID
    ExceptionCatchParsingFile = msg_exceptionID
End Enum

''' <summary>
''' What a section reader returns to the section loop of ParseConfig: 2 when the next section
''' has already been read, -1 on an error.
''' </summary>
Public Enum StateCodes
    SectionStarted = 2
    generalErr = -1
End Enum

''' <summary>
''' Message levels by their colour in the warnings grids (messages.Levels).
''' </summary>
Public Enum eMsgNPA
    red = Levels.ErrorL
    yellow = Levels.Warning
    gray = Levels.Informational
End Enum

''' <summary>
''' Band indices of an AP slot (radio.Band), as constants.Frequency24GHz and Frequency5GHz.
''' </summary>
Public Enum NodeBand
    _2_4Ghz = constants.Frequency24GHz
    _5Ghz = constants.Frequency5GHz
End Enum

Public Enum RadioBand
    _24GHz = constants.Frequency24GHz
    _5GHz = constants.Frequency5GHz
End Enum

Public Class enumerations
    ''' <summary>
    ''' The controller software a catalogue message applies to. The catalogue holds no such field,
    ''' so every message applies to any software.
    ''' </summary>
    Public Enum WLC_SW_TYPE
        UNKNOWN
    End Enum
End Class
