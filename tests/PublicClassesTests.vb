Imports System.Security.Cryptography
Imports VisitorManagementSystem

''' <summary>The visitor management system's public classes on the shipped schema.</summary>
Public Class PublicClassesTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each one gets a fresh database from
    ''' FreshDatabase and its own clsCommonLib.
    ''' </summary>
    Private ReadOnly objCommon As New clsCommonLib

    Public Sub New()
        FreshDatabase()
    End Sub

    <Fact>
    Public Sub RightsComeFromUsersOwnRowsAndTheirGroups()
        ' U1 has add directly and edit through group G1, and the two sources combine: U1 gets add
        ' and edit. U2, only in G1, gets just edit, and F2 with no rows gives nothing. The
        ' lowercase "u1" still finds U1's rows.
        Sql("INSERT INTO userfunctionufd VALUES ('U1', 'F1', 'Y', 'N', 'N')")
        Sql("INSERT INTO groupfunctiongfu VALUES ('G1', 'F1', 'N', 'Y', 'N')")
        Sql("INSERT INTO groupusergru VALUES ('G1', 'U1'), ('G1', 'U2')")
        Dim rights As New CheckRights
        rights.GetRights("u1", "F1")
        Assert.Equal({True, True, False}, {rights.AddRight, rights.EditRight, rights.DeleteRight})
        rights.GetRights("U2", "F1")
        Assert.Equal({False, True, False}, {rights.AddRight, rights.EditRight, rights.DeleteRight})
        rights.GetRights("U1", "F2")
        Assert.Equal({False, False, False}, {rights.AddRight, rights.EditRight, rights.DeleteRight})
        ' Once groupusergru is dropped the query fails, and GetRights raises a plain Exception
        ' with its own message in place of the database error.
        Sql("DROP TABLE groupusergru")
        Assert.Equal("Error while accesing the user rights information", Assert.Throws(Of Exception)(Sub() rights.GetRights("U1", "F1")).Message)
    End Sub

    ''' <summary>
    ''' Matches the stored form: SHA-1 over the UTF-16 bytes of the lower-cased user id followed by
    ''' the password, then Base64. The same password therefore hashes differently for each user.
    ''' </summary>
    Private Shared Function Hash(ByVal user As String, ByVal password As String) As String
        Return Convert.ToBase64String(SHA1.Create().ComputeHash(Text.Encoding.Unicode.GetBytes(user.ToLower() & password)))
    End Function

    <Fact>
    Public Sub PrincipalChecksSaltedPasswordOfLiveUsers()
        Sql("INSERT INTO usermasterUSM (USMUserId, USMPassword, DELETED) VALUES ('Ann', :p0, 'N'), ('Old', :p1, 'Y')", Hash("Ann", "s3cret"), Hash("Old", "s3cret"))
        ' "ANN" with " s3cret " signs in. The user id is matched without case, the spaces around
        ' the password are ignored, and Name keeps the id as typed.
        Dim objUser As New MyIPrincipal("ANN", " s3cret ")
        Assert.True(objUser.Identity.IsAuthenticated)
        Assert.Equal("ANN", objUser.Identity.Name)
        Assert.True(objUser.IsInRole("Administrator"))
        ' A wrong-case password, a user marked DELETED = 'Y' and an unknown user all fail, leaving
        ' an empty name and the Guest role.
        For Each objOther As MyIPrincipal In {New MyIPrincipal("Ann", "S3cret"), New MyIPrincipal("Old", "s3cret"), New MyIPrincipal("Nobody", "")}
            Assert.False(objOther.Identity.IsAuthenticated)
            Assert.Equal("", objOther.Identity.Name)
            Assert.True(objOther.IsInRole("Guest"))
        Next
        ' With the table gone the lookup fails, and the principal is left unauthenticated instead
        ' of throwing.
        Sql("DROP TABLE usermasterUSM")
        Assert.False(New MyIPrincipal("Ann", "s3cret").Identity.IsAuthenticated)
    End Sub

    <Fact>
    Public Sub ValidationHelpersAcceptAndRejectAsWritten()
        Assert.True(objCommon.IsEmail("ann.lee@acme.co"))
        Assert.False(objCommon.IsEmail("ann@acme"))
        Assert.True(objCommon.IsNumber("12.5"))
        Assert.False(objCommon.IsNumber("12a"))
        ' " ann " passes at limit 4 and "anne" fails, so the trimmed text must be shorter than the
        ' limit. Blank text fails only when the field is required.
        Assert.True(objCommon.ValidateField(" ann ", 4, True))
        Assert.False(objCommon.ValidateField("anne", 4, True))
        Assert.False(objCommon.ValidateField("  ", 4, True))
        Assert.True(objCommon.ValidateField("", 4, False))
        Assert.True(objCommon.ValidateField("x", True))
        Assert.False(objCommon.ValidateField(" ", True))
        Assert.True(objCommon.ValidateField(" ", False))
        ' Numeric_Chk returns the key code when allowed and 0 when not. '7' (55) and backspace (8)
        ' pass. '.' (46) passes only while the text has no dot. 'A' (65) gives 0.
        Assert.Equal({55, 8, 46, 0, 0}, {objCommon.Numeric_Chk(55), objCommon.Numeric_Chk(8), objCommon.Numeric_Chk(46, "12"), objCommon.Numeric_Chk(46, "1.2"), objCommon.Numeric_Chk(65)})
        ' Pad left-fills "42" with "0" to seven characters. TrimReplace trims and doubles the
        ' single quote for SQL text.
        Assert.Equal("0000042", objCommon.Pad(7, "0", "42"))
        Assert.Equal("O''Neil", objCommon.TrimReplace(" O'Neil "))
    End Sub

    <Fact>
    Public Sub SequenceIdsStartIncrementAndRollBack()
        ' On a fresh database PASS starts at 1, and each GetID call hands out the next number.
        Assert.Equal("1", objCommon.GetID("PASS"))
        Assert.Equal("2", objCommon.GetID("PASS"))
        ' The VIS row for this year holds 41. UpdateID adds one and joins prefix, the value padded
        ' to seven digits and suffix, giving "V0000042/X" and then "V0000043/X". RollbackID takes
        ' the stored 43 back to 42.
        Sql("INSERT INTO sequenceidmastersim (OrgCode, SIMCode_PK, SIMPrefix, SIMSuffix, SIMCurrentVal, SIMYear_PK) VALUES ('0001', 'VIS', 'V', '/X', '41', :p0)", Year(Now).ToString())
        Assert.Equal("V0000042/X", objCommon.UpdateID("VIS"))
        Assert.Equal("V0000043/X", objCommon.UpdateID("VIS"))
        objCommon.RollbackID("VIS")
        Assert.Equal("42", Sql("SELECT SIMCurrentVal FROM sequenceidmastersim WHERE SIMCode_PK = 'VIS'"))
        ' A code with no row this year starts at 1, and has nothing to roll back before that.
        objCommon.RollbackID("NEW")
        Assert.Equal("0000001", objCommon.UpdateID("NEW"))
        Assert.Equal("0000002", objCommon.UpdateID("NEW"))
    End Sub

    <Fact>
    Public Sub DatesParametersAndFontComeFromTheDatabase()
        ' Day/month/year and ISO input both come out as year/month/day. Empty input gives empty
        ' output, and text that is no date throws FormatException.
        Assert.Equal("2026/12/31", objCommon.ToDBDate("31/12/2026"))
        Assert.Equal("2026/12/31", objCommon.ToDBDate("2026-12-31"))
        Assert.Equal("", objCommon.ToDBDate(""))
        Assert.Throws(Of FormatException)(Function() objCommon.ToDBDate("31st of June"))
        Assert.Equal(Today, CDate(objCommon.GetDatabaseDate()).Date)
        Assert.Equal("Head Office", objCommon.GetParameter("LOCATIONNAME"))
        ' A missing parameter gives an empty string. GetFont instead gives Nothing, both for a
        ' missing row and when its table is gone.
        Assert.Equal("", objCommon.GetParameter("NOSUCH"))
        Sql("INSERT INTO tblLicenseTypeMaster VALUES ('LMV', '18', '0001', 'N')")
        Assert.Equal("18", objCommon.GetAgeLicenseType("LMV"))
        ' The font size comes from the row's FontSize, so REGFONT is 12 points.
        Sql("INSERT INTO PARAMETERMASTERPAM (ParaDescription_PK, ParaValue, FontSize, OrgCode, LOCATIONID) VALUES ('REGFONT', 'Arial', 12, '0001', 'L001')")
        Dim fnt As Font = objCommon.GetFont("REGFONT")
        Assert.Equal(12.0F, fnt.Size)
        Assert.Null(objCommon.GetFont("NOFONT"))
        Sql("DROP TABLE PARAMETERMASTERPAM")
        Assert.Null(objCommon.GetFont("REGFONT"))
    End Sub

    <Fact>
    Public Sub ErrorLogAppendsOnlyToAnExistingReport()
        Dim strOld As String = Environment.CurrentDirectory
        ' LogFileError works on ErrorReport.txt in the current directory. That directory is shared
        ' by the whole test process, so the test moves to an empty temp folder and restores the
        ' old one in Finally.
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        Try
            ' With no report file nothing is created. Once the file exists, an entry is appended
            ' with form, routine, message and address, each followed by two spaces.
            objCommon.LogFileError("frmRegistration", "Save", "failed", "127.0.0.1")
            Assert.False(File.Exists("ErrorReport.txt"))
            File.WriteAllText("ErrorReport.txt", "")
            objCommon.LogFileError("frmRegistration", "Save", "failed", "127.0.0.1")
            Assert.StartsWith("frmRegistration  Save  failed  127.0.0.1  ", File.ReadAllText("ErrorReport.txt"))
        Finally
            Environment.CurrentDirectory = strOld
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub
End Class
