' Turns a source file into an XmlDocument that mirrors its block structure. AnalyseCodeFile reads
' all lines, finds header lines by substring tests and hands each one to LoadNamespace, LoadClass,
' LoadSub or LoadFunction. Those loaders recurse into one another for nested blocks, and LoadClass
' calls LoadVariable for single-line members. Every loader gets the whole line array plus the
' header index, scans from index 0, and acts only on lines between the header and the first
' matching End line it meets. Each loader returns an AnalyseResult holding its element and that
' end index, and the caller moves its own lower bound past the index so the child's lines are not
' read twice. Leading "!" characters are stripped before matching, and lines made only of "!" are
' ignored.
Imports System.Xml

''' <summary>
''' Holds only shared members, so callers use CodeFunctions.AnalyseCodeFile without creating an
''' instance.
''' </summary>
Public Class CodeFunctions

#Region "Datei analysieren"

    ''' <summary>
    ''' Builds the result around one root element that carries the given path as an attribute. When
    ''' the path does not exist, that element is returned without children and no exception is
    ''' raised. Otherwise, top-level blocks are appended to it in the order their header lines
    ''' occur.
    ''' </summary>
    Public Shared Function AnalyseCodeFile(ByVal CodeFile As String) As XmlDocument
        'Eingabe ist ein Pfad als String
        'Rückgabe ein XmlDocument welches über das /File Element alle Member Elemente enthält
        Dim File As New XmlDocument
        Dim FileElement As XmlElement = File.CreateElement("")
        FileElement.SetAttribute("BŪɮͤ", CodeFile)

        If System.IO.File.Exists(CodeFile) = True Then

            ' ReadAllLines yields a String array held here as Array, so Lines(current) is a
            ' late-bound access that is converted to String on assignment.
            Dim Lines As Array = System.IO.File.ReadAllLines(CodeFile)
            ' current walks every line once; start is the first index not yet consumed by a
            ' returned block, so lines inside a loaded block are passed over.
            Dim current As Integer = 0
            Dim start As Integer = 0
            Dim NamespaceEndIndex As Integer = Lines.Length

            Do While current < Lines.Length
                Dim line As String = Lines(current)
                Dim NoNS As Boolean = False
                ' A line is considered only once current has reached start, that is, after the
                ' last block handed back by a loader.
                If current >= start Then
                    If (current > NamespaceEndIndex) = False Then
                        NoNS = True
                    End If
                End If
                If NoNS = True Then
                    ' Lines that are empty or made only of "!" are skipped. This also means the
                    ' stripping loop below always stops at some other character, which matters
                    ' because And evaluates Substring(0, 1) even when Length is 0.
                    If line.Length > 0 Then
                        If line.Replace("!", "") <> "" Then
                            Do While line.Length > 0 And line.Substring(0, 1) = "!"
                                line = line.Substring(1)
                            Loop
                            ' The tests run in this order and the first hit wins. Because they use
                            ' Contains, a keyword may sit anywhere in the line. "Public Partial
                            ' Class X" reaches its own branch because it does not contain "Public
                            ' Class ", and the bare "Class " test catches remaining forms such as
                            ' "Private Class X".
                            If line.Contains("Namespace ") = True Then
                                Dim ergebnis = LoadNamespace(Lines, current, File)
                                FileElement.AppendChild(ergebnis.XMLNode)
                                ' Example: a namespace starting at index 0 whose End Namespace is
                                ' at index 3 returns 3, so start becomes 4 and indices 1 to 3 are
                                ' not re-read here. If no End line exists, the loader returns
                                ' Lines.Length, which ends all further matching.
                                start = ergebnis.NewLineIndex + 1
                            ElseIf line.Contains("Public Module ") = True Then
                                Dim ergebnis = LoadClass(Lines, current, File)
                                start = ergebnis.NewLineIndex + 1
                                FileElement.AppendChild(ergebnis.XMLNode)
                            ElseIf line.Contains("Public Class ") = True Then
                                Dim ergebnis = LoadClass(Lines, current, File)
                                start = ergebnis.NewLineIndex + 1
                                FileElement.AppendChild(ergebnis.XMLNode)
                            ElseIf line.Contains("Public Partial Class ") = True Then
                                Dim ergebnis = LoadClass(Lines, current, File)
                                start = ergebnis.NewLineIndex + 1
                                FileElement.AppendChild(ergebnis.XMLNode)
                            ElseIf line.Contains("Friend Class ") = True Then
                                Dim ergebnis = LoadClass(Lines, current, File)
                                start = ergebnis.NewLineIndex + 1
                                FileElement.AppendChild(ergebnis.XMLNode)
                            ElseIf line.Contains("Class ") = True Then
                                Dim ergebnis = LoadClass(Lines, current, File)
                                start = ergebnis.NewLineIndex + 1
                                FileElement.AppendChild(ergebnis.XMLNode)
                            ElseIf line.Contains("Private Sub ") = True Then
                                Dim ergebnis = LoadSub(Lines, current, File)
                                start = ergebnis.NewLineIndex + 1
                                FileElement.AppendChild(ergebnis.XMLNode)
                            ElseIf line.Contains("Public Sub ") = True Then
                                Dim ergebnis = LoadSub(Lines, current, File)
                                start = ergebnis.NewLineIndex + 1
                                FileElement.AppendChild(ergebnis.XMLNode)
                            ElseIf line.Contains("Private Shared Function ") = True Then
                                Dim ergebnis = LoadFunction(Lines, current, File)
                                start = ergebnis.NewLineIndex + 1
                                FileElement.AppendChild(ergebnis.XMLNode)
                            ElseIf line.Contains("Public Shared Function ") = True Then
                                Dim ergebnis = LoadFunction(Lines, current, File)
                                start = ergebnis.NewLineIndex + 1
                                FileElement.AppendChild(ergebnis.XMLNode)
                            ElseIf line.Contains("Public Function ") = True Then
                                Dim ergebnis = LoadFunction(Lines, current, File)
                                start = ergebnis.NewLineIndex + 1
                                FileElement.AppendChild(ergebnis.XMLNode)
                            ElseIf line.Contains("Private Function ") = True Then
                                Dim ergebnis = LoadFunction(Lines, current, File)
                                start = ergebnis.NewLineIndex + 1
                                FileElement.AppendChild(ergebnis.XMLNode)
                            End If
                        End If
                    End If
                End If
                current += 1
            Loop
        End If
        ' The root element is added to the document only after all its children are in place.
        File.AppendChild(FileElement)
        Return File
    End Function
#Region "Laden"

    ''' <summary>
    ''' Pairs the element a loader built with the index of the line that closed its block; callers
    ''' add one to that index to resume after the block.
    ''' </summary>
    Private Class AnalyseResult
        ''' <summary>
        ''' Element built for the block or single-line member.
        ''' </summary>
        Public XMLNode As XmlElement
        ''' <summary>
        ''' Index of the closing line, Lines.Length when no closing line was found, or 0 when
        ''' returned by LoadVariable.
        ''' </summary>
        Public NewLineIndex As Integer
    End Class

    ''' <summary>
    ''' Parses one already-selected line into one element and never looks at other lines. Its
    ''' NewLineIndex is always 0, and LoadClass does not read it. A line that passes none of the
    ''' five tests still yields an element, just one without attributes.
    ''' </summary>
    Private Shared Function LoadVariable(ByVal Line As String, ByVal XMLDocument As XmlDocument, ByVal LineNumber As Integer) As AnalyseResult
        ' Leading "!" characters are removed again, so a caller may pass the line with or without
        ' them.
        Do While Line.Length > 0 And Line.Substring(0, 1) = "!"
            Line = Line.Substring(1)
        Loop
        Dim Variable As XmlElement = XMLDocument.CreateElement("")
        Dim name As String
        ' The tests run in order and the first hit decides the label. "Bool" also matches
        ' "Boolean", and a line containing both "Byte" and "Integer" is labelled Byte.
        If Line.Contains("@Ūɯ̡") = True Then
            ' The name starts at index 4 and ends before the next "!". If no "!" follows, IndexOf
            ' returns -1 and Substring throws ArgumentOutOfRangeException.
            Dim Namesend As Integer = Line.Substring(4).IndexOf("!")
            name = Line.Substring(4, Namesend)
            Variable.SetAttribute("JŢɯͤ", name)
            ' The stored number is the zero-based index into the line array, so the file's first
            ' line is recorded as 0.
            Variable.SetAttribute("HŪɬͤ", LineNumber.ToString)
            Variable.SetAttribute("Pźɲͤ", "Gūɬ")
            ' When this marker is present, the code skips 4 characters from where the marker
            ' starts. It keeps the text up to the next "!" under one attribute, or stores the
            ' whole remainder as DefaultValue if no "!" follows.
            If Line.Contains("$łɱ̡") Then
                If Line.Substring(Line.IndexOf("$łɱ̡") + 4).Contains("!") Then
                    Dim parameter As String = Line.Substring(Line.IndexOf("$łɱ̡") + 4, Line.Substring(Line.IndexOf("$łɱ̡") + 4).IndexOf("!"))
                    Variable.SetAttribute("@Ųɦͬѵ", parameter)
                Else
                    Dim defaultValue As String = Line.Substring(Line.IndexOf("$łɱ̡") + 4)
                    Variable.SetAttribute("DefaultValue", defaultValue)
                End If
            End If
        ElseIf Line.Contains("Byte") = True Then
            ' Every typed branch takes the name from index 7 up to the next "!", whatever prefix
            ' the line has. Example: "Public!Data!As!Byte" gives Substring(7) = "Data!As!Byte" and
            ' IndexOf("!") = 4, so the name is "Data".
            Dim Namesend As Integer = Line.Substring(7).IndexOf("!")
            name = Line.Substring(7, Namesend)
            Variable.SetAttribute("JŢɯͤ", name)
            Variable.SetAttribute("HŪɬͤ", LineNumber.ToString)
            Variable.SetAttribute("Pźɲͤ", "Byte")
            If Line.Contains("$łɱ̡") Then
                If Line.Substring(Line.IndexOf("$łɱ̡") + 4).Contains("!") Then
                    Dim parameter As String = Line.Substring(Line.IndexOf("$łɱ̡") + 4, Line.Substring(Line.IndexOf("$łɱ̡") + 4).IndexOf("!"))
                    Variable.SetAttribute("@Ųɦͬѵ", parameter)
                Else
                    Dim defaultValue As String = Line.Substring(Line.IndexOf("$łɱ̡") + 4)
                    Variable.SetAttribute("DefaultValue", defaultValue)
                End If
            End If
        ElseIf Line.Contains("Bool") = True Then
            Dim Namesend As Integer
            Namesend = Line.Substring(7).IndexOf("!")
            name = Line.Substring(7, Namesend)
            Variable.SetAttribute("JŢɯͤ", name)
            Variable.SetAttribute("HŪɬͤ", LineNumber.ToString)
            Variable.SetAttribute("Pźɲͤ", "Boolean")
            If Line.Contains("$łɱ̡") Then
                If Line.Substring(Line.IndexOf("$łɱ̡") + 4).Contains("!") Then
                    Dim parameter As String = Line.Substring(Line.IndexOf("$łɱ̡") + 4, Line.Substring(Line.IndexOf("$łɱ̡") + 4).IndexOf("!"))
                    Variable.SetAttribute("@Ųɦͬѵ", parameter)
                Else
                    Dim defaultValue As String = Line.Substring(Line.IndexOf("$łɱ̡") + 4)
                    Variable.SetAttribute("DefaultValue", defaultValue)
                End If
            End If
        ElseIf Line.Contains("Short") = True Then
            Dim Namesend As Integer
            Namesend = Line.Substring(7).IndexOf("!")
            name = Line.Substring(7, Namesend)
            Variable.SetAttribute("JŢɯͤ", name)
            Variable.SetAttribute("HŪɬͤ", LineNumber.ToString)
            Variable.SetAttribute("Pźɲͤ", "Int16")
            If Line.Contains("$łɱ̡") Then
                If Line.Substring(Line.IndexOf("$łɱ̡") + 4).Contains("!") Then
                    Dim parameter As String = Line.Substring(Line.IndexOf("$łɱ̡") + 4, Line.Substring(Line.IndexOf("$łɱ̡") + 4).IndexOf("!"))
                    Variable.SetAttribute("@Ųɦͬѵ", parameter)
                Else
                    Dim defaultValue As String = Line.Substring(Line.IndexOf("$łɱ̡") + 4)
                    Variable.SetAttribute("DefaultValue", defaultValue)
                End If
            End If
        ElseIf Line.Contains("Integer") = True Then
            Dim Namesend As Integer
            ' Example: "Public!Count!As!Integer" gives Substring(7) = "Count!As!Integer" and
            ' IndexOf("!") = 5, so the name is "Count" and the label is Int32.
            Namesend = Line.Substring(7).IndexOf("!")
            name = Line.Substring(7, Namesend)
            Variable.SetAttribute("JŢɯͤ", name)
            Variable.SetAttribute("HŪɬͤ", LineNumber.ToString)
            Variable.SetAttribute("Pźɲͤ", "Int32")
            If Line.Contains("$łɱ̡") Then
                If Line.Substring(Line.IndexOf("$łɱ̡") + 4).Contains("!") Then
                    Dim parameter As String = Line.Substring(Line.IndexOf("$łɱ̡") + 4, Line.Substring(Line.IndexOf("$łɱ̡") + 4).IndexOf("!"))
                    Variable.SetAttribute("@Ųɦͬѵ", parameter)
                Else
                    Dim defaultValue As String = Line.Substring(Line.IndexOf("$łɱ̡") + 4)
                    Variable.SetAttribute("DefaultValue", defaultValue)
                End If
            End If
        End If
        ' A variable occupies only its own line, so no end index is reported and the caller leaves
        ' its scan bound where it was.
        Return New AnalyseResult With {
            .NewLineIndex = 0,
            .XMLNode = Variable
        }
    End Function

    ''' <summary>
    ''' Builds the element for the namespace whose header is at Index. The first "Namespace " line
    ''' reached names the element, and every later one is a nested namespace that is loaded
    ''' recursively. Classes, modules and subs inside are delegated to their loaders. Function
    ''' headers and variable lines sitting directly in the namespace match no branch here and are
    ''' skipped.
    ''' </summary>
    Private Shared Function LoadNamespace(ByVal Lines As Array, ByVal Index As Integer, ByVal XMLDocument As XmlDocument) As AnalyseResult
        Dim namespacename As String = ""
        Dim start As Integer = 0
        Dim NamespaceBeginIndex As Integer = Index
        ' Stays at Lines.Length until an End Namespace line is met, so without one the block runs
        ' to the end of the file and that length is returned.
        Dim NamespaceEndIndex As Integer = Lines.Length
        Dim namespace1 As XmlElement = XMLDocument.CreateElement("")
        ' The scan always starts at 0. Lines before NamespaceBeginIndex or after NamespaceEndIndex
        ' are walked but ignored, so each loaded block costs one pass over the whole file.
        Do While start < Lines.Length
            Dim line As String = Lines(start)
            Dim NoNS As Boolean = False
            ' The range check is inclusive at both ends, so the header line and the closing line
            ' are both examined.
            If start >= NamespaceBeginIndex Then
                If (start > NamespaceEndIndex) = False Then
                    NoNS = True
                End If
            End If
            If NoNS = True Then
                If line.Length > 0 Then
                    If line.Replace("!", "") <> "" Then
                        Do While line.Length > 0 And line.Substring(0, 1) = "!"
                            line = line.Substring(1)
                        Loop
                        ' This test comes before the "Namespace " test. Lines after the recorded
                        ' end fail the range check, so the first End Namespace reached closes this
                        ' block. A nested one is consumed by the child's scan before the parent
                        ' can see it.
                        If line.Contains("End Namespace") = True Then
                            NamespaceEndIndex = start
                        ElseIf line.Contains("Namespace ") = True Then
                            If namespacename = "" Then
                                ' Substring(10) drops the 10 characters of "Namespace ", so
                                ' "Namespace Foo.Bar" gives "Foo.Bar". This assumes the keyword
                                ' begins the stripped line.
                                namespacename = line.Substring(10)
                                namespace1.SetAttribute("JŢɯͤ", namespacename)
                                ' The Integer index is converted implicitly to the String that
                                ' SetAttribute expects, so the zero-based position is recorded.
                                namespace1.SetAttribute("HŪɬͤ", start)
                            Else
                                Dim ergebnis = LoadNamespace(Lines, start, XMLDocument)
                                ' Trace: header at 0, a nested namespace at 2 closed at 5, and the
                                ' outer End Namespace at 6. After the recursive call
                                ' NamespaceBeginIndex is 6, indices 3 to 5 are skipped, and index
                                ' 6 sets the end to 6, which is returned.
                                NamespaceBeginIndex = ergebnis.NewLineIndex + 1
                                namespace1.AppendChild(ergebnis.XMLNode)
                            End If
                        ElseIf line.Contains("Public Module ") = True Then
                            Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                            NamespaceBeginIndex = ergebnis.NewLineIndex + 1
                            namespace1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Public Class ") = True Then
                            Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                            NamespaceBeginIndex = ergebnis.NewLineIndex + 1
                            namespace1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Public Partial Class ") = True Then
                            Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                            NamespaceBeginIndex = ergebnis.NewLineIndex + 1
                            namespace1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Friend Class ") = True Then
                            Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                            NamespaceBeginIndex = ergebnis.NewLineIndex + 1
                            namespace1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Class ") = True Then
                            Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                            NamespaceBeginIndex = ergebnis.NewLineIndex + 1
                            namespace1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Private Sub ") = True Then
                            Dim ergebnis = LoadSub(Lines, start, XMLDocument)
                            NamespaceBeginIndex = ergebnis.NewLineIndex + 1
                            namespace1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Public Sub ") = True Then
                            Dim ergebnis = LoadSub(Lines, start, XMLDocument)
                            NamespaceBeginIndex = ergebnis.NewLineIndex + 1
                            namespace1.AppendChild(ergebnis.XMLNode)
                        End If
                    End If
                End If
            End If
            start += 1
        Loop
        Return New AnalyseResult With {
            .NewLineIndex = NamespaceEndIndex,
            .XMLNode = namespace1
        }
    End Function


    ''' <summary>
    ''' Uses the same bounded scan as LoadNamespace, for a class or module whose header is at Index.
    ''' The first header names the element, later class headers recurse, and subs and functions are
    ''' delegated. Any other line holding the marker, "Private " or "Public " becomes a variable
    ''' element. Only a line containing "End Class" closes the block, modules included.
    ''' </summary>
    Private Shared Function LoadClass(ByVal Lines As Array, ByVal Index As Integer, ByVal XMLDocument As XmlDocument) As AnalyseResult
        Dim classname As String = ""
        Dim start As Integer = 0
        Dim ClassBeginIndex As Integer = Index
        Dim ClassEndIndex As Integer = Lines.Length
        Dim class1 As XmlElement = XMLDocument.CreateElement("")
        Do While start < Lines.Length
            Dim line As String = Lines(start)
            Dim NoNS As Boolean = False
            ' The range is inclusive, so the header line itself is the first line processed and
            ' supplies the name.
            If start >= ClassBeginIndex Then
                If (start > ClassEndIndex) = False Then
                    NoNS = True
                End If
            End If
            If NoNS = True Then
                If line.Length > 0 Then
                    If line.Replace("!", "") <> "" Then
                        Do While line.Length > 0 And line.Substring(0, 1) = "!"
                            line = line.Substring(1)
                        Loop
                        ' Tested before every header test so the closing line is never taken as a
                        ' header. Its index becomes ClassEndIndex, and every later line fails the
                        ' range check.
                        If line.Contains("End Class") = True Then
                            ClassEndIndex = start
                        ElseIf line.Contains("Public Module ") = True Then
                            If classname = "" Then
                                ' Each naming branch skips exactly the length of its keyword: 14
                                ' for "Public Module ", 13 for "Public Class " and "Friend Class
                                ' ", 21 for "Public Partial Class " and 6 for "Class ". "Public
                                ' Class Foo" yields "Foo", and anything after the name on that
                                ' line stays in it.
                                classname = line.Substring(14)
                                class1.SetAttribute("JŢɯͤ", classname)
                                class1.SetAttribute("HŪɬͤ", start)
                                ' Modules get the same "Class" label as classes, so the output
                                ' does not tell them apart.
                                class1.SetAttribute("Pźɲͤ", "Class")
                            Else
                                ' A further class header inside the current range is a nested
                                ' class. After it returns, ClassBeginIndex jumps to the line after
                                ' its End Class, so its members are not attached twice.
                                Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                                ClassBeginIndex = ergebnis.NewLineIndex + 1
                                class1.AppendChild(ergebnis.XMLNode)
                            End If
                        ElseIf line.Contains("Public Class ") = True Then
                            If classname = "" Then
                                classname = line.Substring(13)
                                class1.SetAttribute("JŢɯͤ", classname)
                                class1.SetAttribute("HŪɬͤ", start)
                                class1.SetAttribute("Pźɲͤ", "Class")
                            Else
                                Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                                ClassBeginIndex = ergebnis.NewLineIndex + 1
                                class1.AppendChild(ergebnis.XMLNode)
                            End If
                        ElseIf line.Contains("Public Partial Class ") = True Then
                            If classname = "" Then
                                classname = line.Substring(21)
                                class1.SetAttribute("JŢɯͤ", classname)
                                class1.SetAttribute("HŪɬͤ", start)
                                class1.SetAttribute("Pźɲͤ", "Class")
                            Else
                                Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                                ClassBeginIndex = ergebnis.NewLineIndex + 1
                                class1.AppendChild(ergebnis.XMLNode)
                            End If
                        ElseIf line.Contains("Friend Class ") = True Then
                            If classname = "" Then
                                classname = line.Substring(13)
                                class1.SetAttribute("JŢɯͤ", classname)
                                class1.SetAttribute("HŪɬͤ", start)
                                class1.SetAttribute("Pźɲͤ", "Class")
                            Else
                                Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                                ClassBeginIndex = ergebnis.NewLineIndex + 1
                                class1.AppendChild(ergebnis.XMLNode)
                            End If
                        ElseIf line.Contains("Class ") = True Then
                            If classname = "" Then
                                classname = line.Substring(6)
                                class1.SetAttribute("JŢɯͤ", classname)
                                class1.SetAttribute("HŪɬͤ", start)
                                class1.SetAttribute("Pźɲͤ", "Class")
                            Else
                                Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                                ClassBeginIndex = ergebnis.NewLineIndex + 1
                                class1.AppendChild(ergebnis.XMLNode)
                            End If
                        ElseIf line.Contains("Private Sub ") = True Then
                            Dim ergebnis = LoadSub(Lines, start, XMLDocument)
                            ClassBeginIndex = ergebnis.NewLineIndex + 1
                            class1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Public Sub ") = True Then
                            Dim ergebnis = LoadSub(Lines, start, XMLDocument)
                            ClassBeginIndex = ergebnis.NewLineIndex + 1
                            class1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Private Shared Function ") = True Then
                            Dim ergebnis = LoadFunction(Lines, start, XMLDocument)
                            ClassBeginIndex = ergebnis.NewLineIndex + 1
                            class1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Public Shared Function ") = True Then
                            Dim ergebnis = LoadFunction(Lines, start, XMLDocument)
                            ClassBeginIndex = ergebnis.NewLineIndex + 1
                            class1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Public Function ") = True Then
                            Dim ergebnis = LoadFunction(Lines, start, XMLDocument)
                            ClassBeginIndex = ergebnis.NewLineIndex + 1
                            class1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Private Function ") = True Then
                            Dim ergebnis = LoadFunction(Lines, start, XMLDocument)
                            ClassBeginIndex = ergebnis.NewLineIndex + 1
                            class1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("@Ūɯ̡") = True Then
                            Dim ergebnis = LoadVariable(line, XMLDocument, start)
                            class1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Private ") = True Then
                            Dim ergebnis = LoadVariable(line, XMLDocument, start)
                            class1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Public ") = True Then
                            Dim ergebnis = LoadVariable(line, XMLDocument, start)
                            class1.AppendChild(ergebnis.XMLNode)
                        End If
                    End If
                End If
            End If
            start += 1
        Loop
        Return New AnalyseResult With {
            .NewLineIndex = ClassEndIndex,
            .XMLNode = class1
        }
    End Function

    ''' <summary>
    ''' Builds the element for the Sub whose header is at Index, using the same bounded scan. The
    ''' first "Private Sub " or "Public Sub " header names it, later Sub headers recurse, and class
    ''' or function headers in the body are delegated. The first "End Sub" in range closes it, and
    ''' variable lines inside are not collected.
    ''' </summary>
    Private Shared Function LoadSub(ByVal Lines As Array, ByVal Index As Integer, ByVal XMLDocument As XmlDocument) As AnalyseResult
        Dim subname As String = ""
        Dim start As Integer = 0
        Dim subBeginIndex As Integer = Index
        Dim subEndIndex As Integer = Lines.Length
        Dim sub1 As XmlElement = XMLDocument.CreateElement("Pŷɣ")
        Do While start < Lines.Length
            Dim line As String = Lines(start)
            Dim NoNS As Boolean = False
            If start >= subBeginIndex Then
                If (start > subEndIndex) = False Then
                    NoNS = True
                End If
            End If
            If NoNS = True Then
                If line.Length > 0 Then
                    If line.Replace("!", "") <> "" Then
                        Do While line.Length > 0 And line.Substring(0, 1) = "!"
                            line = line.Substring(1)
                        Loop
                        If line.Contains("End Sub") = True Then
                            subEndIndex = start
                        ElseIf line.Contains("Private Sub ") = True Then
                            If subname = "" Then
                                Dim parameter As String = ""
                                ' The name runs from the end of the 12-character "Private Sub " to
                                ' just before the first ")", or to the end of the line when there
                                ' is no ")". Example: "Private Sub Init()" has ")" at 17, so
                                ' lastindex is 5 and the name is "Init(".
                                Dim lastindex As Integer = line.Length - 12
                                If line.Contains(")") = True Then
                                    lastindex = line.IndexOf(")") - 12
                                    If line.Contains("") = True Then
                                        parameter = line.Substring(line.IndexOf("") + 9)
                                    End If
                                End If
                                ' If the first ")" lies before index 12, lastindex is negative and
                                ' Substring throws ArgumentOutOfRangeException.
                                subname = line.Substring(12, lastindex)
                                sub1.SetAttribute("JŢɯͤ", subname)
                                sub1.SetAttribute("HŪɬͤ", start)
                                sub1.SetAttribute("Pźɲͤ", "Sub")
                                If parameter <> "" Then
                                    sub1.SetAttribute("@Ųɦͬѵ", parameter)
                                End If
                            Else
                                Dim ergebnis = LoadSub(Lines, start, XMLDocument)
                                ' After the nested Sub returns, subBeginIndex points past its End
                                ' Sub, so the first End Sub the parent sees in range is its own.
                                subBeginIndex = ergebnis.NewLineIndex + 1
                                sub1.AppendChild(ergebnis.XMLNode)
                            End If
                        ElseIf line.Contains("Public Sub ") = True Then
                            If subname = "" Then
                                Dim parameter As String = ""
                                ' Same extraction with the 11-character "Public Sub ": "Public Sub
                                ' Run(x)" has ")" at 16, giving lastindex 5 and the name "Run(x".
                                Dim lastindex As Integer = line.Length - 11
                                If line.Contains(")") = True Then
                                    lastindex = line.IndexOf(")") - 11
                                    If line.Contains("") = True Then
                                        parameter = line.Substring(line.IndexOf("") + 9)
                                    End If
                                End If
                                subname = line.Substring(11, lastindex)
                                sub1.SetAttribute("JŢɯͤ", subname)
                                sub1.SetAttribute("HŪɬͤ", start)
                                sub1.SetAttribute("Pźɲͤ", "Sub")
                                If parameter <> "" Then
                                    sub1.SetAttribute("@Ųɦͬѵ", parameter)
                                End If
                            Else
                                Dim ergebnis = LoadSub(Lines, start, XMLDocument)
                                subBeginIndex = ergebnis.NewLineIndex + 1
                                sub1.AppendChild(ergebnis.XMLNode)
                            End If
                        ElseIf line.Contains("Public Module ") = True Then
                            ' Classes and modules declared inside the body are loaded through
                            ' LoadClass and attached under the Sub element.
                            Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                            subBeginIndex = ergebnis.NewLineIndex + 1
                            sub1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Public Class ") = True Then
                            Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                            subBeginIndex = ergebnis.NewLineIndex + 1
                            sub1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Public Partial Class ") = True Then
                            Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                            subBeginIndex = ergebnis.NewLineIndex + 1
                            sub1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Friend Class ") = True Then
                            Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                            subBeginIndex = ergebnis.NewLineIndex + 1
                            sub1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Class ") = True Then
                            Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                            subBeginIndex = ergebnis.NewLineIndex + 1
                            sub1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Private Shared Function ") = True Then
                            Dim ergebnis = LoadFunction(Lines, start, XMLDocument)
                            subBeginIndex = ergebnis.NewLineIndex + 1
                            sub1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Public Shared Function ") = True Then
                            Dim ergebnis = LoadFunction(Lines, start, XMLDocument)
                            subBeginIndex = ergebnis.NewLineIndex + 1
                            sub1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Public Function ") = True Then
                            Dim ergebnis = LoadFunction(Lines, start, XMLDocument)
                            subBeginIndex = ergebnis.NewLineIndex + 1
                            sub1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Private Function ") = True Then
                            Dim ergebnis = LoadFunction(Lines, start, XMLDocument)
                            subBeginIndex = ergebnis.NewLineIndex + 1
                            sub1.AppendChild(ergebnis.XMLNode)
                        End If
                    End If
                End If
            End If
            start += 1
        Loop
        Return New AnalyseResult With {
           .NewLineIndex = subEndIndex,
           .XMLNode = sub1
       }
    End Function


    ''' <summary>
    ''' Counterpart of LoadSub for Function blocks, closed by the first "End Function" in range. The
    ''' four header forms differ only in keyword length: 24 for "Private Shared Function ", 23 for
    ''' "Public Shared Function ", 16 for "Public Function " and 17 for "Private Function ".
    ''' </summary>
    Private Shared Function LoadFunction(ByVal Lines As Array, ByVal Index As Integer, ByVal XMLDocument As XmlDocument) As AnalyseResult
        Dim functionname As String = ""
        Dim start As Integer = 0
        Dim functionBeginIndex As Integer = Index
        Dim functionEndIndex As Integer = Lines.Length
        Dim function1 As XmlElement = XMLDocument.CreateElement("")
        Do While start < Lines.Length
            Dim line As String = Lines(start)
            Dim NoNS As Boolean = False
            If start >= functionBeginIndex Then
                If (start > functionEndIndex) = False Then
                    NoNS = True
                End If
            End If
            If NoNS = True Then
                If line.Length > 0 Then
                    If line.Replace("!", "") <> "" Then
                        Do While line.Length > 0 And line.Substring(0, 1) = "!"
                            line = line.Substring(1)
                        Loop
                        ' Tested first. A function header found in range after the first one
                        ' recurses, so a nested block's end is taken by the child and the parent
                        ' resumes after it.
                        If line.Contains("End Function") = True Then
                            functionEndIndex = start
                        ElseIf line.Contains("Private Shared Function ") = True Then
                            If functionname = "" Then
                                Dim parameter As String = ""
                                Dim lastindex As Integer = line.Length - 24
                                If line.Contains(")") = True Then
                                    lastindex = line.IndexOf(")") - 24
                                    ' The marker is searched only when the header also contains
                                    ' ")", because this test sits inside the ")" check. Everything
                                    ' after the marker then goes into parameter.
                                    If line.Contains("$łɱ̡") = True Then
                                        parameter = line.Substring(line.IndexOf("$łɱ̡") + 4)
                                    End If
                                End If
                                ' Example: "Private Shared Function Add(a)" has ")" at 29, so
                                ' lastindex is 5 and the name is "Add(a".
                                functionname = line.Substring(24, lastindex)
                                function1.SetAttribute("JŢɯͤ", functionname)
                                function1.SetAttribute("HŪɬͤ", start)
                                function1.SetAttribute("Pźɲͤ", "Function")
                                If parameter <> "" Then
                                    ' Stored under the same attribute that LoadVariable uses for
                                    ' its "!"-terminated value, and only when something was
                                    ' captured.
                                    function1.SetAttribute("@Ųɦͬѵ", parameter)
                                End If
                            Else
                                Dim ergebnis = LoadFunction(Lines, start, XMLDocument)
                                functionBeginIndex = ergebnis.NewLineIndex + 1
                                function1.AppendChild(ergebnis.XMLNode)
                            End If
                        ElseIf line.Contains("Public Shared Function ") = True Then
                            If functionname = "" Then
                                Dim parameter As String = ""
                                Dim lastindex As Integer = line.Length - 23
                                If line.Contains(")") = True Then
                                    lastindex = line.IndexOf(")") - 23
                                    If line.Contains("$łɱ̡") = True Then
                                        parameter = line.Substring(line.IndexOf("$łɱ̡") + 4)
                                    End If
                                End If
                                ' Example: "Public Shared Function Get()" has ")" at 27, so
                                ' lastindex is 4 and the name is "Get(".
                                functionname = line.Substring(23, lastindex)
                                function1.SetAttribute("JŢɯͤ", functionname)
                                function1.SetAttribute("HŪɬͤ", start)
                                function1.SetAttribute("Pźɲͤ", "Function")
                                If parameter <> "" Then
                                    function1.SetAttribute("@Ųɦͬѵ", parameter)
                                End If
                            Else
                                Dim ergebnis = LoadFunction(Lines, start, XMLDocument)
                                functionBeginIndex = ergebnis.NewLineIndex + 1
                                function1.AppendChild(ergebnis.XMLNode)
                            End If
                        ElseIf line.Contains("Public Function ") = True Then
                            If functionname = "" Then
                                ' For the two non-shared forms, the text after the marker is
                                ' captured as returntype and written only when non-empty.
                                Dim returntype As String = ""
                                Dim lastindex2 As Integer = line.Length - 16
                                If line.Contains(")") = True Then
                                    lastindex2 = line.IndexOf(")") - 16
                                    If line.Contains("$łɱ̡") = True Then
                                        returntype = line.Substring(line.IndexOf("$łɱ̡") + 4)
                                    End If
                                End If
                                ' Example: "Public Function Sum(a)" has ")" at 21, so lastindex2
                                ' is 5 and the name is "Sum(a".
                                functionname = line.Substring(16, lastindex2)
                                function1.SetAttribute("JŢɯͤ", functionname)
                                function1.SetAttribute("HŪɬͤ", start)
                                function1.SetAttribute("Pźɲͤ", "Function")
                                If returntype <> "" Then
                                    function1.SetAttribute("", returntype)
                                End If
                            Else
                                Dim ergebnis = LoadFunction(Lines, start, XMLDocument)
                                functionBeginIndex = ergebnis.NewLineIndex + 1
                                function1.AppendChild(ergebnis.XMLNode)
                            End If
                        ElseIf line.Contains("Private Function ") = True Then
                            If functionname = "" Then
                                Dim returntype As String = ""
                                Dim lastindex2 As Integer = line.Length - 17
                                If line.Contains(")") = True Then
                                    lastindex2 = line.IndexOf(")") - 17
                                    If line.Contains("$łɱ̡") = True Then
                                        returntype = line.Substring(line.IndexOf("$łɱ̡") + 4)
                                    End If
                                End If
                                functionname = line.Substring(17, lastindex2)
                                function1.SetAttribute("JŢɯͤ", functionname)
                                function1.SetAttribute("HŪɬͤ", start)
                                function1.SetAttribute("Pźɲͤ", "Function")
                                If returntype <> "" Then
                                    function1.SetAttribute("", returntype)
                                End If
                            Else
                                Dim ergebnis = LoadFunction(Lines, start, XMLDocument)
                                functionBeginIndex = ergebnis.NewLineIndex + 1
                                function1.AppendChild(ergebnis.XMLNode)
                            End If
                        ElseIf line.Contains("Public Module ") = True Then
                            Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                            functionBeginIndex = ergebnis.NewLineIndex + 1
                            function1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Public Class ") = True Then
                            Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                            functionBeginIndex = ergebnis.NewLineIndex + 1
                            function1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Public Partial Class ") = True Then
                            Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                            functionBeginIndex = ergebnis.NewLineIndex + 1
                            function1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Friend Class ") = True Then
                            Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                            functionBeginIndex = ergebnis.NewLineIndex + 1
                            function1.AppendChild(ergebnis.XMLNode)
                        ElseIf line.Contains("Class ") = True Then
                            Dim ergebnis = LoadClass(Lines, start, XMLDocument)
                            functionBeginIndex = ergebnis.NewLineIndex + 1
                            function1.AppendChild(ergebnis.XMLNode)
                        End If
                    End If
                End If
            End If
            start += 1
        Loop
        ' Returns Lines.Length as the end when no End Function was found, which makes the caller
        ' skip the rest of the file.
        Return New AnalyseResult With {
            .NewLineIndex = functionEndIndex,
            .XMLNode = function1
        }
    End Function
#End Region ' Laden
#End Region ' Datei analysieren
End Class
