Partial Class BaseDownInstall20260312

End Class
