# Stand-in for the Foundation package's FoundationConfig.py: a placeholder, not the real
# Foundation, which is another project's package for the game and can't be had here.
