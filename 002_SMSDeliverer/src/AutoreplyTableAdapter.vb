Class AutoreplyTableAdapter
End Class
