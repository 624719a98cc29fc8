' Stand-in for System.Management (Windows Management Instrumentation), which Mono does not
' implement: ManagementObjectSearcher answers the one query that Frm_login.GetCPU makes,
' "Select * From Win32_Processor", from Linux's /proc/cpuinfo. It gives one ManagementObject a
' physical processor with ProcessorID (CPUID leaf 1: the feature bits of EDX, then the signature
' EAX, as 16 hex digits, made from the flags, family, model and stepping that the kernel lists),
' MaxClockSpeed (MHz: the rated speed in the model name, else "cpu MHz") and NumberOfCores
' ("cpu cores"). A property that the file does not give is Nothing, as WMI gives a null value.

Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class ManagementObjectSearcher
        Implements IDisposable

        Private ReadOnly mQuery As String

        Public Sub New(ByVal queryString As String)
            mQuery = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim mClass As Match = Regex.Match(mQuery, "\bFrom\s+(\w+)", RegexOptions.IgnoreCase)
            If Not mClass.Success OrElse Not String.Equals(mClass.Groups(1).Value, "Win32_Processor", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException("Only Win32_Processor is answered: " & mQuery)
            End If
            Return New ManagementObjectCollection(ReadProcessors())
        End Function

        ''' <summary>The blocks of /proc/cpuinfo (one a logical processor), grouped by physical id.</summary>
        Private Shared Function ReadProcessors() As List(Of ManagementObject)
            Dim mPackages As New Dictionary(Of String, List(Of Dictionary(Of String, String)))
            Dim mOrder As New List(Of String)
            If File.Exists("/proc/cpuinfo") Then
                Dim mBlock As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                For Each mLine As String In File.ReadAllLines("/proc/cpuinfo").Concat({""})
                    Dim mColon As Integer = mLine.IndexOf(":"c)
                    If mColon > 0 Then
                        mBlock(mLine.Substring(0, mColon).Trim()) = mLine.Substring(mColon + 1).Trim()
                    ElseIf mLine.Trim().Length = 0 AndAlso mBlock.Count > 0 Then
                        Dim mId As String = If(mBlock.ContainsKey("physical id"), mBlock("physical id"), "0")
                        If Not mPackages.ContainsKey(mId) Then
                            mPackages(mId) = New List(Of Dictionary(Of String, String))
                            mOrder.Add(mId)
                        End If
                        mPackages(mId).Add(mBlock)
                        mBlock = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    End If
                Next
            End If
            Dim mList As New List(Of ManagementObject)
            For Each mId As String In mOrder
                mList.Add(ProcessorObject(mPackages(mId)))
            Next
            ' WMI lists at least one processor, whatever it knows of it.
            If mList.Count = 0 Then mList.Add(ProcessorObject(New List(Of Dictionary(Of String, String)) From {New Dictionary(Of String, String)}))
            Return mList
        End Function

        Private Shared Function ProcessorObject(ByVal mBlocks As List(Of Dictionary(Of String, String))) As ManagementObject
            Dim mFirst As Dictionary(Of String, String) = mBlocks(0)
            Dim mProperties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            mProperties("ProcessorID") = ProcessorId(mFirst)
            mProperties("MaxClockSpeed") = ClockSpeed(mFirst)
            Dim mCores As UInteger
            If mFirst.ContainsKey("cpu cores") AndAlso UInteger.TryParse(mFirst("cpu cores"), mCores) Then
                mProperties("NumberOfCores") = mCores
            ElseIf mFirst.Count > 0 Then
                mProperties("NumberOfCores") = CUInt(mBlocks.Count)
            Else
                mProperties("NumberOfCores") = Nothing
            End If
            Return New ManagementObject(mProperties)
        End Function

        ' CPUID leaf 1 EDX bit of each flag name that /proc/cpuinfo uses.
        Private Shared ReadOnly mEdxBits() As String = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "",
            "sep", "mtrr", "pge", "mca", "cmov", "pat", "pse36", "pn", "clflush", "", "dts", "acpi", "mmx", "fxsr", "sse", "sse2",
            "ss", "ht", "tm", "ia64", "pbe"}

        ''' <summary>EDX then EAX of CPUID leaf 1, as Windows shows ProcessorId; Nothing off x86.</summary>
        Private Shared Function ProcessorId(ByVal mBlock As Dictionary(Of String, String)) As String
            Dim mFamily, mModel, mStepping As Integer
            If Not (mBlock.ContainsKey("flags") AndAlso mBlock.ContainsKey("cpu family") AndAlso mBlock.ContainsKey("model") AndAlso
                    Integer.TryParse(mBlock("cpu family"), mFamily) AndAlso Integer.TryParse(mBlock("model"), mModel)) Then Return Nothing
            If mBlock.ContainsKey("stepping") Then Integer.TryParse(mBlock("stepping"), mStepping)
            ' The kernel shows family = base + extended (base 15) and model = base + extended << 4.
            Dim mBaseFamily As Integer = Math.Min(mFamily, 15)
            Dim mExtFamily As Integer = mFamily - mBaseFamily
            Dim mEax As UInteger = CUInt((mStepping And &HF) Or ((mModel And &HF) << 4) Or (mBaseFamily << 8) Or
                                        (((mModel >> 4) And &HF) << 16) Or ((mExtFamily And &HFF) << 20))
            Dim mEdx As UInteger = 0
            Dim mFlags As New HashSet(Of String)(mBlock("flags").Split({" "c}, StringSplitOptions.RemoveEmptyEntries))
            For i As Integer = 0 To mEdxBits.Length - 1
                If mEdxBits(i).Length > 0 AndAlso mFlags.Contains(mEdxBits(i)) Then mEdx = mEdx Or (1UI << i)
            Next
            Return mEdx.ToString("X8", CultureInfo.InvariantCulture) & mEax.ToString("X8", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>MHz: the rated speed in the model name ("@ 2.60GHz"), else the "cpu MHz" line rounded.</summary>
        Private Shared Function ClockSpeed(ByVal mBlock As Dictionary(Of String, String)) As Object
            Dim mSpeed As Double
            If mBlock.ContainsKey("model name") Then
                Dim mRated As Match = Regex.Match(mBlock("model name"), "([\d.]+)\s*GHz", RegexOptions.IgnoreCase)
                If mRated.Success AndAlso Double.TryParse(mRated.Groups(1).Value, NumberStyles.Float, CultureInfo.InvariantCulture, mSpeed) Then
                    Return CUInt(Math.Round(mSpeed * 1000))
                End If
            End If
            If mBlock.ContainsKey("cpu MHz") AndAlso Double.TryParse(mBlock("cpu MHz"), NumberStyles.Float, CultureInfo.InvariantCulture, mSpeed) Then
                Return CUInt(Math.Round(mSpeed))
            End If
            Return Nothing
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable, IDisposable

        Private ReadOnly mObjects As List(Of ManagementObject)

        Friend Sub New(ByVal objects As List(Of ManagementObject))
            mObjects = objects
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mObjects.GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObject
        Implements IDisposable

        Private ReadOnly mProperties As Dictionary(Of String, Object)

        Friend Sub New(ByVal properties As Dictionary(Of String, Object))
            mProperties = properties
        End Sub

        ''' <summary>The value of a property by name (Nothing when it has none); other names are not found.</summary>
        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return mProperties(propertyName)
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
