Partial Class OutboxDataSet

    Partial Class CleanTable

    End Class

End Class
