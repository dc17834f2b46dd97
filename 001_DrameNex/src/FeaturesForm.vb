Partial Class FeaturesForm
End Class
