Partial Public Class dsEmpGoal
    Partial Class dtGoalListDataTable

    End Class

End Class
