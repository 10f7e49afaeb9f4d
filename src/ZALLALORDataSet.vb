Partial Class ZALLALORDataSet
    Partial Class OrderRecordDataTable

    End Class

End Class
