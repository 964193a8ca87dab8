Imports System.IO

''' <summary>
''' Writes the data that the editing tests open: a 1:N relation (Team - Player, the name first), an
''' N:M relation (Course - Enrollment - Student, keyed by text) and the schema Club.xsd for the XSD
''' repository.
''' </summary>
Module TestData

    Public Function MakeClub() As DataSet
        Dim ds As New DataSet("Club")
        ds.Namespace = "http://tempuri.org/Club.xsd"
        Dim team As DataTable = ds.Tables.Add("Team")
        team.Columns.Add("TeamID", GetType(Integer))
        team.Columns.Add("Name", GetType(String))
        team.PrimaryKey = {team.Columns("TeamID")}
        Dim player As DataTable = ds.Tables.Add("Player")
        player.Columns.Add("Name", GetType(String))
        player.Columns.Add("ID", GetType(Integer))
        player.Columns.Add("TeamID", GetType(Integer))
        player.PrimaryKey = {player.Columns("ID")}
        ds.Relations.Add("Team_Player", team.Columns("TeamID"), player.Columns("TeamID"))
        Dim course As DataTable = ds.Tables.Add("Course")
        course.Columns.Add("CourseID", GetType(Integer))
        course.Columns.Add("Title", GetType(String))
        course.PrimaryKey = {course.Columns("CourseID")}
        Dim student As DataTable = ds.Tables.Add("Student")
        student.Columns.Add("StudentID", GetType(String))
        student.Columns.Add("Name", GetType(String))
        student.Columns.Add("Active", GetType(Boolean))
        student.PrimaryKey = {student.Columns("StudentID")}
        Dim enrollment As DataTable = ds.Tables.Add("Enrollment")
        enrollment.Columns.Add("CourseID", GetType(Integer))
        enrollment.Columns.Add("StudentID", GetType(String))
        enrollment.Columns.Add("Grade", GetType(String))
        enrollment.PrimaryKey = {enrollment.Columns("CourseID"), enrollment.Columns("StudentID")}
        ds.Relations.Add("Course_Enrollment", course.Columns("CourseID"), enrollment.Columns("CourseID"))
        ds.Relations.Add("Student_Enrollment", student.Columns("StudentID"), enrollment.Columns("StudentID"))

        team.Rows.Add(1, "Red")
        team.Rows.Add(2, "Blue")
        player.Rows.Add("Ann", 1, 1)
        player.Rows.Add("Bob", 2, 1)
        player.Rows.Add("Cid", 3, 2)
        course.Rows.Add(10, "Math")
        course.Rows.Add(20, "Art")
        student.Rows.Add("S100", "Dora", True)
        student.Rows.Add("S200", "Emil", False)
        student.Rows.Add("S300", "Fritz", True)
        enrollment.Rows.Add(10, "S100", "A")
        enrollment.Rows.Add(10, "S200", "B")
        enrollment.Rows.Add(20, "S300", "C")
        Return ds
    End Function

    ''' <summary>
    ''' A new folder with Club.xml (data only, no schema) and the subfolder xsd holding Club.xsd.
    ''' </summary>
    Public Function WriteClub() As FileInfo
        ' Short folder names, so that the recent list shows them (LastProject_FilePathLength).
        Dim folder As String = Path.Combine(Path.GetTempPath, "x" & Guid.NewGuid.ToString("N").Substring(0, 4))
        Directory.CreateDirectory(Path.Combine(folder, "xsd"))
        Dim ds As DataSet = MakeClub()
        ds.WriteXmlSchema(Path.Combine(folder, "xsd", "Club.xsd"))
        ds.WriteXml(Path.Combine(folder, "Club.xml"))
        Return New FileInfo(Path.Combine(folder, "Club.xml"))
    End Function

End Module
