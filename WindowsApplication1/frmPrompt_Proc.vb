Option Compare Text
''' <summary>The small "please wait" window of Prompt_Proc_Disp / Prompt_Proc_Close.</summary>
Public Class frmPrompt_Proc
End Class
