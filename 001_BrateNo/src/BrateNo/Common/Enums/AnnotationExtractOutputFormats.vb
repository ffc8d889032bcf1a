' Lists annotation extract output formats, with display text supplied by Description attributes.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums
    Public Enum AnnotationExtractOutputFormats
        <Description("No format")> None = 0
        <Description("Eagle Recorder")> EagleRecorder = 1
    End Enum
End Namespace
