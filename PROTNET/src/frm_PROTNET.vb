''' <summary>PROTNET's MDI window: a menu item a job, each calling Open_Part.</summary>
Public Class frm_PROTNET
    Inherits Form

    ''' <summary>The PART code that Open_Part takes and the menu caption, "code|caption".</summary>
    Private ReadOnly Parts As String() = {"002|Πρόταση Ασφάλισης Οχήματος", "002P|Πρόταση Ασφάλισης Οχήματος (παλαιά οθόνη)",
        "003|Ασφαλιστική Πρόταση Οχήματος με Πρόγραμμα Ασφάλισης", "004|Σκάφος - Τιμολόγηση Προσφοράς", "005|Αρχείο Πελατών", "005P|Επιλογή Πελάτη", "007|Τιμολόγηση Τεχνικών Ασφαλίσεων", "008|Αυτοκίνητο - Σύντομη Τιμολόγηση Προσφοράς",
        "010|Υγεία - Τιμολόγηση Προσφοράς (έως 5 Ασφαλιζόμενοι)", "010P|Υγεία - Τιμολόγηση Προσφοράς (Καλύψεις)"}

    Public Sub New()
        Dim menu As New MenuStrip
        Dim jobs As New ToolStripMenuItem("Εργασίες")
        For Each part As String In Parts
            ' Declaring code inside the loop gives each menu lambda its own copy, so "005|Αρχείο
            ' Πελατών" opens part "005" rather than the last code in Parts.
            Dim code As String = part.Split("|"c)(0)
            jobs.DropDownItems.Add(part.Split("|"c)(1), Nothing, Sub() Open_Part(code))
        Next
        jobs.DropDownItems.Add("Έξοδος", Nothing, Sub() Close())
        menu.Items.Add(jobs)
        MainMenuStrip = menu
        Controls.Add(menu)
        ' Open_Part's libraries set their forms' MdiParent to this window, which needs it to be an
        ' MDI container.
        IsMdiContainer = True
        ' Main sets ASFYSAE before building this form, so the title shows args(1) or 1163.
        Text = "PROTNET - " & ASFYSAE
        Size = New Drawing.Size(1200, 900)
    End Sub
End Class
