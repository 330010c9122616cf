Option Explicit On

Namespace Passwordstate

    ''' <summary>
    ''' Helpers shared by the site's pages.
    ''' </summary>
    Public Class Common

        ''' <summary>
        ''' The style block that a page puts at the end of its head, for the classes its markup uses.
        ''' </summary>
        Public Shared Function ReturnCSSStyling() As String
            Return "<style type=""text/css"">" & Environment.NewLine &
                "    body { font-family: Arial, Helvetica, sans-serif; font-size: 13px; margin: 0; }" & Environment.NewLine &
                "    .outerPageContainer { width: 100%; }" & Environment.NewLine &
                "    .innerPageContainer { margin: 0 auto; max-width: 900px; }" & Environment.NewLine &
                "    .paddingContainer { padding: 20px; }" & Environment.NewLine &
                "    .mainPanel { overflow: visible; }" & Environment.NewLine &
                "    .title { font-size: 18px; font-weight: bold; }" & Environment.NewLine &
                "    .line { height: 1px; background-color: #999999; margin: 6px 0 16px 0; }" & Environment.NewLine &
                "    .stLink2 { color: #1f5f9f; font-weight: bold; text-decoration: none; }" & Environment.NewLine &
                "</style>"
        End Function

        ''' <summary>
        ''' The current local date and time.
        ''' </summary>
        Public Shared Function GetCurrentDateTime() As DateTime
            Return DateTime.Now
        End Function

    End Class

End Namespace
