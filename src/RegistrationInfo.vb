Imports SrrCommon

''' <summary>
''' Holds one registration record, made of two identity strings, a requested package and a key, and
''' decides which features it unlocks. The constructor resolves the package name to an index into
''' Packages and fills a feature-by-package table. setKey checks the key with keyFits, and only on a
''' match does the requested package become the effective one; otherwise the effective package stays
''' Demo. featureRegistered and getPackage read the effective package, so they reflect a
''' registration only after setKey.
''' </summary>
Public Class RegistrationInfo
    Public Const FeatDemo As Integer = 0
    Public Const FeatBasic As Integer = 1
    Public Const FeatTracer As Integer = 2
    Public Const FeatMU As Integer = 3

    Private Const noOfFeatures As Integer = 4
    ''' <summary>
    ''' Index order matters: both package fields are indices into this array, and index 0, "Demo",
    ''' coincides with FeatDemo.
    ''' </summary>
    Private Packages() As String = {"Demo", "All", "LPTY1", "Basic", "MU"}
    ''' <summary>
    ''' Rows are the Feat constants and columns are Packages indices; for example, column 3,
    ''' "Basic", allows Demo, Basic and Tracer but not MU.
    ''' </summary>
    Private FeatureMatrix(,) As Boolean
    Private m_ID1 As String
    Private m_ID2 As String
    ''' <summary>
    ''' This is the package named in the record, while m_package is the one in effect after the key
    ''' check.
    ''' </summary>
    Private m_reqPackage As Integer
    Private m_package As Integer
    Private m_key As String

    Public Sub New(ByVal id1 As String, ByVal id2 As String, ByVal package As String)
        Dim counter As Integer
        m_ID1 = id1
        m_ID2 = id2
        m_reqPackage = FeatDemo
        ' An unknown name leaves Demo, and because the loop scans every entry, a repeated name
        ' would take its last index.
        For counter = Packages.GetLowerBound(0) To Packages.GetUpperBound(0)
            If Packages(counter) = package Then
                m_reqPackage = counter
            End If
        Next
        m_package = FeatDemo

        ' The table has 4 rows by 5 columns, and its elements start False, so any pair not set
        ' below stays off.
        ReDim FeatureMatrix(noOfFeatures - 1, Packages.GetUpperBound(0))

        For counter = FeatureMatrix.GetLowerBound(1) To FeatureMatrix.GetUpperBound(1)
            If Packages(counter) = "Demo" Then
                FeatureMatrix(FeatDemo, counter) = True
            ElseIf Packages(counter) = "All" Then
                FeatureMatrix(FeatDemo, counter) = True
                FeatureMatrix(FeatBasic, counter) = True
                FeatureMatrix(FeatTracer, counter) = True
                FeatureMatrix(FeatMU, counter) = True
            ElseIf Packages(counter) = "LPTY1" Then
                FeatureMatrix(FeatDemo, counter) = True
                FeatureMatrix(FeatBasic, counter) = True
                FeatureMatrix(FeatTracer, counter) = True
                FeatureMatrix(FeatMU, counter) = True
            ElseIf Packages(counter) = "Basic" Then
                FeatureMatrix(FeatDemo, counter) = True
                FeatureMatrix(FeatBasic, counter) = True
                FeatureMatrix(FeatTracer, counter) = True
            ElseIf Packages(counter) = "MU" Then
                FeatureMatrix(FeatDemo, counter) = True
                FeatureMatrix(FeatBasic, counter) = True
                FeatureMatrix(FeatTracer, counter) = True
                FeatureMatrix(FeatMU, counter) = True
            End If
        Next
    End Sub

    Public Sub setKey(ByVal key As String)
        m_key = key
        ' For example, a fitting key with package "MU" sets m_package to 4, so
        ' featureRegistered(FeatMU) is True, while any other key falls back to 0, "Demo".
        If keyFits() Then
            m_package = m_reqPackage
        Else
            m_package = FeatDemo
        End If
    End Sub

    Public Function keyFits() As Boolean
        Dim hash As String
        Dim id As MD5
        Dim s As String

        'construct md5 sum
        id = New MD5

        ' The hash input interleaves fixed constant pieces with ID2, the requested package name
        ' and ID1, separated by "+", so changing any piece or the order changes which key fits a
        ' record.
        s = einsEins + einsZwei
        s += einsDrei + einsVier + einsFuenf + m_ID2 + "+" + Packages(m_reqPackage)
        s += "+"
        s += m_ID1 + vierEins + vierZwei + vierDrei + vierVier
        hash = id.DigestStrToHexStr(s)

        ' The hex digest is lower-cased before an exact comparison, so a key written in upper case
        ' does not fit.
        keyFits = (LCase(hash) = m_key)
    End Function

    Public Function getID() As String
        Dim id As MD5
        id = New MD5
        ' Hashes a fixed concatenation of constants, which RegistrationConfig compares at startup
        ' with the hash of a literal.
        Return LCase(id.DigestStrToHexStr(drei + zwei + drei))
    End Function

    Public Function getID1() As String
        Return m_ID1
    End Function

    Public Function getID2() As String
        Return m_ID2
    End Function

    Public Function getPackage() As String
        ' Returns the effective package, so a record with no key or a failed key reports "Demo".
        getPackage = Packages(m_package)
    End Function

    Public Function getKey() As String
        Return m_key
    End Function

    Public Function featureRegistered(ByVal feature As Integer) As Boolean
        ' feature must be 0 to 3, because other values fall outside the table's first dimension
        ' and raise an exception.
        featureRegistered = FeatureMatrix(feature, m_package)
    End Function

    ''' <summary>
    ''' These are the pieces of the keyFits hash input, and only the order keyFits concatenates them
    ''' in matters, not the order they are declared in.
    ''' </summary>
    Const einsEins As String = "***G"
    Const vierDrei As String = "esPas"
    Const einsZwei As String = "ehe"
    Const drei As String = "+"
    Const vierZwei As String = "eim"
    Const einsFuenf As String = "sswort+"
    Const einsDrei As String = "im"
    Const vierEins As String = "+Geh"
    Const einsVier As String = "esPa"
    Const zwei As String = "+"
    Const vierVier As String = "swort***"
End Class
