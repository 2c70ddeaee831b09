Option Strict On
Option Explicit On


Imports Microsoft.VisualBasic.ApplicationServices

Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Runs only for exceptions that reach the application framework unhandled. ExitApplication
        ''' starts as True, so the three guidance branches show their text and then the program
        ''' closes. Only the generic branch keeps it running.
        ''' </summary>
        Private Sub MyApplication_UnhandledException(sender As Object, e As UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' Every statement of the handler, including each read of e.Exception.Message and each
            ' dialog call, sits inside this Try, so nothing thrown while reporting can escape the
            ' handler itself. The If chain tests the trimmed, lowercased message in a fixed order
            ' and the first match wins. No message can match two of the three tests: one needs the
            ' exact text "cannot create activex component." and the other two need different
            ' leading characters.
            Try
                ' Each branch first sets msg with a plain assignment and then only appends with
                ' &=, so every event builds its text from scratch and nothing carries over from an
                ' earlier exception.
                Dim msg As String
                ' This matches the whole message exactly, after trimming and lowercasing. A
                ' translated or reworded message falls through to the generic details branch. For
                ' example, " Cannot create ActiveX component. " matches, but a message with extra
                ' words does not.
                If LCase(Trim(e.Exception.Message)) = "cannot create activex component." Then
                    ' The guidance is built as three lettered causes, A, B and C, separated by
                    ' blank lines and followed by a request for a screenshot. The user reads them
                    ' in the same order as the appends below.
                    msg = "There are three common reasons of why this area would be a problem for a user:"
                    ' Two vbNewLine appends in a row leave one empty line between sections. The
                    ' same pair comes before each later section in this branch and in the next two
                    ' branches.
                    msg &= vbNewLine
                    msg &= vbNewLine
                    ' Parts A and C are each made of two appends with no newline between them, so
                    ' each one shows as a single paragraph in the dialog.
                    msg &= "A) Even though our software totally accommodates the transfer of the data from an Excel table, the software MS Excel 2001 (version 10.0) or newer version is required to be installed on the given PC  for the transfer purposes (after the transfer is completed it is no longer required)."
                    msg &= "So do you have the program MS Excel 2001 (version 10.0) or newer version on your PC? Also please keep in mind that a FULL version of Excel is needed, no stripped down versions like MS Excel Starter will work. MS Excel Starter is a stripped down version of the full Excel program that has very minimal functionality and it does not have the functions that our program uses to export/import data to it. For more info, checkout this Microsoft web page that explains what is stripped down in Excel Starter vs. a full MS Excel program: http://office.microsoft.com/en-us/starter-help/excel-features-that-are-not-fully-supported-in-excel-starter-HA010374501.aspx"
                    msg &= vbNewLine
                    msg &= vbNewLine
                    ' Doubled quotes inside the literal put one quote mark into the text, so the
                    ' user sees the menu and button names in quotes.
                    msg &= "B) Most of the problems we had so far regarding this area of the software are almost always cases where customers do not get the format of the Excel table right.  In order to eliminate this, we have made an Example Table, which is located in the ""Merge from MS Excel"" menu.  You can locate this menu by going to the data tab, Import from Excel.  Please click on the ""Example Table"" button.  Please make your Excel table is in this exact format or if it is easier for you just fill your items in this table and than use the merge option."
                    msg &= vbNewLine
                    msg &= vbNewLine
                    msg &= "C.) Please make sure that your Office or Word or Excel is of the 32-bit version (64-bit will not be compatible)."
                    msg &= "Our software is a 32-bit software and every component in it (including the components for ""talking"" to your Office or Word or Excel) is a 32 bit component. That being said, this feature will not work on any 64-bit Office, Word or Excel suites."
                    msg &= vbNewLine
                    msg &= vbNewLine
                    ' The closing request is appended last with no trailing newline, so it ends
                    ' the dialog text.
                    msg &= "Can you also please do the following so we can identify the problem better: Please open your Excel, then click on the ""FILE"" tab and then click on ""HELP"" then please send us a screen shot of that screen."


                    ' The raw exception message is used as the title, so the user still sees the
                    ' original error above the guidance.
                    MessageBox.Show(msg, e.Exception.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ElseIf Left(LCase(Trim(e.Exception.Message)), 22) = "conversion from string" Then
                    ' This test matches a prefix only. Left takes the first 22 characters, which
                    ' is exactly the length of "conversion from string". For example, "Conversion
                    ' from string ""1,5"" to type 'Double' is not valid." trims and lowercases to
                    ' text whose first 22 characters match. A message shorter than 22 characters
                    ' is returned whole by Left and can never equal the literal.
                    msg = "This error is showing up because your ""Regional Standards Settings"" (the standard for numbers) in Windows are set to a standard which is incompatible to our software's standards (since our software is developed in the USA [even though it is for world-wide use], it uses USA numbering standards). So all you have to do is change your Windows' Regional Standards Settings (the standard for numbers) to the USA format and this error will disappear. Here is how to do that: "
                    msg &= vbNewLine
                    msg &= vbNewLine
                    ' Each Windows version section starts after a blank line, and its steps are
                    ' appended on the same line joined by " >> ". A section therefore reads as one
                    ' chain of clicks.
                    msg &= "In Windows 10 :"
                    msg &= " >> Click on the start menu (Windows logo)"
                    msg &= " >> Click on ""Settings"""
                    msg &= " >> Click on ""Time and language"""
                    msg &= " >> Click on ""Region and Language"" on the left side of the screen, then select the format : ""English (United States)"" "
                    msg &= vbNewLine
                    msg &= vbNewLine
                    msg &= "In Windows 8.1 :"
                    msg &= " >> Open your ""Apps"" screen"
                    msg &= " >> Click on the ""PC Settings"" tile."
                    msg &= " >> Click on ""Time and language"" on the left side."
                    msg &= " >> Click on ""Region and Language"" on the left side of the screen, then select the format : ""English (United States)"" - Do not worry this doesn't change your language in your Windows, whatever language you had selected should stay intact, you are just changing formatting of dates and numbers to USA formatting standards. "
                    msg &= vbNewLine
                    msg &= vbNewLine
                    msg &= "In Windows 7 and 8 :"
                    msg &= " >> Click the Start button (Windows logo)"
                    msg &= " >> Click ""Control Panel"""
                    msg &= " >> Click on the ""Region and Language"" (Windows 7) or just ""Region"" (Windows 8) icon."
                    msg &= " >> Under the Formats tab, select the format : ""English (United States)"" - Do not worry this doesn't change your language in your Windows, whatever language you had selected should stay intact, you are just changing formatting of dates and numbers to USA formatting standards. "
                    msg &= vbNewLine
                    msg &= vbNewLine
                    msg &= "In Windows Vista :"
                    msg &= " >> Click the Start button (Windows logo)"
                    msg &= " >> Click ""Control Panel"""
                    msg &= " >> Click Clock, Language, and Region, and then click Regional and Language Options."
                    msg &= " >> The Regional and Language Options dialog box appears."
                    msg &= " >> On the Formats tab, select the format : ""English (United States)"" - Do not worry this doesn't change your language in your Windows, whatever language you had selected should stay intact, you are just changing formatting of dates and numbers to USA formatting standards. "
                    msg &= vbNewLine
                    msg &= vbNewLine
                    ' The trailing spaces in this heading are part of the string, so they show
                    ' before the first step of the section.
                    msg &= "In Microsoft Windows XP :   "
                    msg &= " >> Click ""Start"""
                    msg &= " >> Click ""Control Panel"""
                    msg &= " >> Click Date, Time, Language, and Regional Options."
                    msg &= " >> Click Change the format of numbers, dates, and times."
                    msg &= " >> The Regional and Language Options dialog box appears."
                    msg &= " >> Click the Regional Options tab. "
                    msg &= " >> Under Standards and formats, select the format : ""English (United States)"" - Do not worry this doesn't change your language in your Windows, whatever language you had selected should stay intact, you are just changing formatting of dates and numbers to USA formatting standards. "

                    ' MessageBox.Show is modal. The handler does not return, and the application
                    ' framework does not act on ExitApplication, until the user clicks OK.
                    MessageBox.Show(msg, e.Exception.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ElseIf Left(LCase(Trim(e.Exception.Message)), 11) = "la conversi" Then
                    ' This branch builds word for word the same text as the previous one, and only
                    ' the test differs. It matches messages whose first 11 characters, after
                    ' trimming and lowercasing, are "la conversi". Any change to the
                    ' regional-settings guidance has to be made in both branches to keep them the
                    ' same.
                    msg = "This error is showing up because your ""Regional Standards Settings"" (the standard for numbers) in Windows are set to a standard which is incompatible to our software's standards (since our software is developed in the USA [even though it is for world-wide use], it uses USA numbering standards). So all you have to do is change your Windows' Regional Standards Settings (the standard for numbers) to the USA format and this error will disappear. Here is how to do that: "
                    msg &= vbNewLine
                    msg &= vbNewLine
                    msg &= "In Windows 10 :"
                    msg &= " >> Click on the start menu (Windows logo)"
                    msg &= " >> Click on ""Settings"""
                    msg &= " >> Click on ""Time and language"""
                    msg &= " >> Click on ""Region and Language"" on the left side of the screen, then select the format : ""English (United States)"" "
                    msg &= vbNewLine
                    msg &= vbNewLine
                    msg &= "In Windows 8.1 :"
                    msg &= " >> Open your ""Apps"" screen"
                    msg &= " >> Click on the ""PC Settings"" tile."
                    msg &= " >> Click on ""Time and language"" on the left side."
                    msg &= " >> Click on ""Region and Language"" on the left side of the screen, then select the format : ""English (United States)"" - Do not worry this doesn't change your language in your Windows, whatever language you had selected should stay intact, you are just changing formatting of dates and numbers to USA formatting standards. "
                    msg &= vbNewLine
                    msg &= vbNewLine
                    msg &= "In Windows 7 and 8 :"
                    msg &= " >> Click the Start button (Windows logo)"
                    msg &= " >> Click ""Control Panel"""
                    msg &= " >> Click on the ""Region and Language"" (Windows 7) or just ""Region"" (Windows 8) icon."
                    msg &= " >> Under the Formats tab, select the format : ""English (United States)"" - Do not worry this doesn't change your language in your Windows, whatever language you had selected should stay intact, you are just changing formatting of dates and numbers to USA formatting standards. "
                    msg &= vbNewLine
                    msg &= vbNewLine
                    msg &= "In Windows Vista :"
                    msg &= " >> Click the Start button (Windows logo)"
                    msg &= " >> Click ""Control Panel"""
                    msg &= " >> Click Clock, Language, and Region, and then click Regional and Language Options."
                    msg &= " >> The Regional and Language Options dialog box appears."
                    msg &= " >> On the Formats tab, select the format : ""English (United States)"" - Do not worry this doesn't change your language in your Windows, whatever language you had selected should stay intact, you are just changing formatting of dates and numbers to USA formatting standards. "
                    msg &= vbNewLine
                    msg &= vbNewLine
                    msg &= "In Microsoft Windows XP :   "
                    msg &= " >> Click ""Start"""
                    msg &= " >> Click ""Control Panel"""
                    msg &= " >> Click Date, Time, Language, and Regional Options."
                    msg &= " >> Click Change the format of numbers, dates, and times."
                    msg &= " >> The Regional and Language Options dialog box appears."
                    msg &= " >> Click the Regional Options tab. "
                    ' The text ends with this XP section and no closing newline.
                    msg &= " >> Under Standards and formats, select the format : ""English (United States)"" - Do not worry this doesn't change your language in your Windows, whatever language you had selected should stay intact, you are just changing formatting of dates and numbers to USA formatting standards. "

                    ' The title is the exception message exactly as raised, before Trim and LCase
                    ' were applied, so the user sees its original case and spacing.
                    MessageBox.Show(msg, e.Exception.Message, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Else
                    ' Generic branch for any message not matched above. It puts the message, the
                    ' inner exception and the stack trace in one box, so a single screenshot holds
                    ' them all.
                    msg = "Exception Message: " & e.Exception.Message & Environment.NewLine & Environment.NewLine
                    ' Not every exception has an inner exception. This check stops a
                    ' NullReferenceException, which would send control to the Catch block and
                    ' close the program silently.
                    If Not e.Exception.InnerException Is Nothing Then
                        ' ToString includes the inner exception's type, message and stack, which
                        ' gives support more detail than Message alone.
                        msg &= "Exception InnerException String: " & e.Exception.InnerException.ToString() & Environment.NewLine & Environment.NewLine
                    End If
                    ' This is the stack trace of the outer exception only. If it is Nothing, the &
                    ' operator treats it as an empty string, so the label still appears with
                    ' nothing after it.
                    msg &= "Exception StackTrace: " & e.Exception.StackTrace & Environment.NewLine & Environment.NewLine
                    ' Unlike the guidance branches, this title is fixed text, because the message
                    ' itself is already in the body.
                    MessageBox.Show(msg, "Need help with this ERROR? Send a screenshot of it to our Support.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Setting this to False keeps the program running after the details are shown.
                    ' Whatever was being done when the exception occurred is left where it
                    ' stopped.
                    e.ExitApplication = False
                End If
            Catch ex As Exception
                ' If building or showing the message throws, the program exits without any dialog.
                e.ExitApplication = True
            End Try
        End Sub

        ''' <summary>
        ''' Because IsSingleInstance is True, this event is raised in the instance that is already
        ''' running when a second launch is tried. The second process ends without opening a window,
        ''' so this warning is shown by the first instance.
        ''' </summary>
        Private Sub MyApplication_StartupNextInstance(sender As Object, e As StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            ' Nothing in this handler changes the running instance's forms or data. It only tells
            ' the user about the second launch.
            Dim msg As String
            ' The text is fixed, so every second launch shows the same warning whatever was passed
            ' to it.
            msg = "The software is already running one instance, now you are starting a second instance, that is not advised as it can lead to problems. This second instance will be shut down, so please use the first instance that you are already running."
            ' The dialog is modal in the running instance, so that instance's interface waits
            ' until OK is clicked and then carries on as before.
            MessageBox.Show(msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

    End Class

End Namespace
