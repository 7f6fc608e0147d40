Imports System.Xml.Serialization

''' <summary>
''' The types of reports that are available
''' </summary>
Public Enum ReportItemEnum
    ''' <summary>
    ''' Is a group label, not a report. As the first member it equals 0, so an unset
    ''' ReportItemEnum reads as GroupLabel.
    ''' </summary>
    GroupLabel
    ''' <summary>Is a built-in report</summary>
    BuiltInCheckedOut
    ''' <summary>Is a built-in report</summary>
    BuiltInOverdue
    ''' <summary>Is a built-in report</summary>
    BuiltInMissing
    ''' <summary>Is a built-in report</summary>
    BuiltInFinesOwed
    ''' <summary>Is a built-in report</summary>
    BuiltInStatistics
    ''' <summary>Runs an executable program on the local computer</summary>
    ExeProgram
    ''' <summary>Navigates a web browser to the specified url</summary>
    UrlProgram
End Enum
